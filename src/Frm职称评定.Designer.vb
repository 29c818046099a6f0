<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm职称评定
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm职称评定))
        Me.BtnCancel = New C1.Win.C1Input.C1Button
        Me.BtnOK = New C1.Win.C1Input.C1Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.职员姓名 = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.部门 = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.备注 = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.职员代码 = New C1.Win.C1Input.C1DropDownControl
        Me.职称 = New System.Windows.Forms.ComboBox
        Me.取得方式 = New System.Windows.Forms.ComboBox
        Me.岗位 = New System.Windows.Forms.ComboBox
        Me.职称电脑 = New System.Windows.Forms.ComboBox
        Me.职称外语 = New System.Windows.Forms.ComboBox
        Me.取得日期 = New System.Windows.Forms.DateTimePicker
        Me.聘用终止日期 = New System.Windows.Forms.DateTimePicker
        Me.职称外语取得日期 = New System.Windows.Forms.DateTimePicker
        Me.职称电脑取得日期 = New System.Windows.Forms.DateTimePicker
        Me.聘用起始日期 = New System.Windows.Forms.DateTimePicker
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.聘用部门 = New C1.Win.C1Input.C1DropDownControl
        CType(Me.职员代码, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.聘用部门, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BtnCancel
        '
        Me.BtnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCancel.Location = New System.Drawing.Point(490, 302)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(75, 23)
        Me.BtnCancel.TabIndex = 70
        Me.BtnCancel.Text = "取消"
        Me.BtnCancel.UseVisualStyleBackColor = True
        Me.BtnCancel.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BtnOK
        '
        Me.BtnOK.Location = New System.Drawing.Point(395, 302)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(75, 23)
        Me.BtnOK.TabIndex = 69
        Me.BtnOK.Text = "确定"
        Me.BtnOK.UseVisualStyleBackColor = True
        Me.BtnOK.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(76, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(59, 12)
        Me.Label1.TabIndex = 71
        Me.Label1.Text = "职员代码:"
        '
        '职员姓名
        '
        Me.职员姓名.Location = New System.Drawing.Point(420, 23)
        Me.职员姓名.Name = "职员姓名"
        Me.职员姓名.ReadOnly = True
        Me.职员姓名.Size = New System.Drawing.Size(155, 21)
        Me.职员姓名.TabIndex = 74
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(360, 26)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(59, 12)
        Me.Label2.TabIndex = 73
        Me.Label2.Text = "职员名称:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(360, 54)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(59, 12)
        Me.Label3.TabIndex = 77
        Me.Label3.Text = "取得日期:"
        '
        '部门
        '
        Me.部门.Location = New System.Drawing.Point(136, 50)
        Me.部门.Name = "部门"
        Me.部门.ReadOnly = True
        Me.部门.Size = New System.Drawing.Size(155, 21)
        Me.部门.TabIndex = 76
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(76, 54)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(59, 12)
        Me.Label4.TabIndex = 75
        Me.Label4.Text = "部    门:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(360, 108)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(59, 12)
        Me.Label5.TabIndex = 85
        Me.Label5.Text = "聘用岗位:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(76, 108)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(59, 12)
        Me.Label6.TabIndex = 83
        Me.Label6.Text = "聘用部门:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(360, 81)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(59, 12)
        Me.Label7.TabIndex = 81
        Me.Label7.Text = "取得方式:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(76, 81)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(59, 12)
        Me.Label8.TabIndex = 79
        Me.Label8.Text = "职    称:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(28, 189)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(107, 12)
        Me.Label9.TabIndex = 93
        Me.Label9.Text = "职称外语取得日期:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(76, 162)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(59, 12)
        Me.Label10.TabIndex = 91
        Me.Label10.Text = "职称外语:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(336, 135)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(83, 12)
        Me.Label11.TabIndex = 89
        Me.Label11.Text = "聘用终止日期:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(52, 135)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(83, 12)
        Me.Label12.TabIndex = 87
        Me.Label12.Text = "聘用起始日期:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(312, 189)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(107, 12)
        Me.Label13.TabIndex = 97
        Me.Label13.Text = "职称电脑取得日期:"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(360, 162)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(59, 12)
        Me.Label14.TabIndex = 95
        Me.Label14.Text = "职称电脑:"
        '
        '备注
        '
        Me.备注.Location = New System.Drawing.Point(136, 212)
        Me.备注.Multiline = True
        Me.备注.Name = "备注"
        Me.备注.Size = New System.Drawing.Size(439, 75)
        Me.备注.TabIndex = 100
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(82, 216)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(53, 12)
        Me.Label16.TabIndex = 99
        Me.Label16.Text = "备   注:"
        '
        '职员代码
        '
        Me.职员代码.Location = New System.Drawing.Point(136, 23)
        Me.职员代码.Name = "职员代码"
        Me.职员代码.Size = New System.Drawing.Size(155, 21)
        Me.职员代码.TabIndex = 101
        Me.职员代码.Tag = Nothing
        Me.职员代码.VisibleButtons = C1.Win.C1Input.DropDownControlButtonFlags.Modal
        Me.职员代码.VisualStyle = C1.Win.C1Input.VisualStyle.System
        '
        '职称
        '
        Me.职称.FormattingEnabled = True
        Me.职称.Location = New System.Drawing.Point(136, 77)
        Me.职称.Name = "职称"
        Me.职称.Size = New System.Drawing.Size(155, 20)
        Me.职称.TabIndex = 110
        '
        '取得方式
        '
        Me.取得方式.FormattingEnabled = True
        Me.取得方式.Location = New System.Drawing.Point(420, 77)
        Me.取得方式.Name = "取得方式"
        Me.取得方式.Size = New System.Drawing.Size(155, 20)
        Me.取得方式.TabIndex = 111
        '
        '岗位
        '
        Me.岗位.FormattingEnabled = True
        Me.岗位.Location = New System.Drawing.Point(420, 104)
        Me.岗位.Name = "岗位"
        Me.岗位.Size = New System.Drawing.Size(155, 20)
        Me.岗位.TabIndex = 112
        '
        '职称电脑
        '
        Me.职称电脑.FormattingEnabled = True
        Me.职称电脑.Location = New System.Drawing.Point(420, 158)
        Me.职称电脑.Name = "职称电脑"
        Me.职称电脑.Size = New System.Drawing.Size(155, 20)
        Me.职称电脑.TabIndex = 113
        '
        '职称外语
        '
        Me.职称外语.FormattingEnabled = True
        Me.职称外语.Location = New System.Drawing.Point(136, 159)
        Me.职称外语.Name = "职称外语"
        Me.职称外语.Size = New System.Drawing.Size(155, 20)
        Me.职称外语.TabIndex = 114
        '
        '取得日期
        '
        Me.取得日期.Checked = False
        Me.取得日期.Location = New System.Drawing.Point(420, 49)
        Me.取得日期.Name = "取得日期"
        Me.取得日期.ShowCheckBox = True
        Me.取得日期.ShowUpDown = True
        Me.取得日期.Size = New System.Drawing.Size(155, 21)
        Me.取得日期.TabIndex = 115
        '
        '聘用终止日期
        '
        Me.聘用终止日期.Checked = False
        Me.聘用终止日期.CustomFormat = ""
        Me.聘用终止日期.Location = New System.Drawing.Point(420, 130)
        Me.聘用终止日期.Name = "聘用终止日期"
        Me.聘用终止日期.ShowCheckBox = True
        Me.聘用终止日期.ShowUpDown = True
        Me.聘用终止日期.Size = New System.Drawing.Size(155, 21)
        Me.聘用终止日期.TabIndex = 116
        Me.聘用终止日期.Value = New Date(9998, 12, 31, 0, 0, 0, 0)
        '
        '职称外语取得日期
        '
        Me.职称外语取得日期.Checked = False
        Me.职称外语取得日期.Location = New System.Drawing.Point(136, 185)
        Me.职称外语取得日期.Name = "职称外语取得日期"
        Me.职称外语取得日期.ShowCheckBox = True
        Me.职称外语取得日期.ShowUpDown = True
        Me.职称外语取得日期.Size = New System.Drawing.Size(155, 21)
        Me.职称外语取得日期.TabIndex = 117
        '
        '职称电脑取得日期
        '
        Me.职称电脑取得日期.Checked = False
        Me.职称电脑取得日期.Location = New System.Drawing.Point(420, 185)
        Me.职称电脑取得日期.Name = "职称电脑取得日期"
        Me.职称电脑取得日期.ShowCheckBox = True
        Me.职称电脑取得日期.ShowUpDown = True
        Me.职称电脑取得日期.Size = New System.Drawing.Size(155, 21)
        Me.职称电脑取得日期.TabIndex = 118
        '
        '聘用起始日期
        '
        Me.聘用起始日期.Checked = False
        Me.聘用起始日期.Location = New System.Drawing.Point(136, 132)
        Me.聘用起始日期.Name = "聘用起始日期"
        Me.聘用起始日期.ShowCheckBox = True
        Me.聘用起始日期.ShowUpDown = True
        Me.聘用起始日期.Size = New System.Drawing.Size(155, 21)
        Me.聘用起始日期.TabIndex = 119
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        '聘用部门
        '
        Me.聘用部门.Location = New System.Drawing.Point(136, 105)
        Me.聘用部门.Name = "聘用部门"
        Me.聘用部门.Size = New System.Drawing.Size(155, 21)
        Me.聘用部门.TabIndex = 158
        Me.聘用部门.Tag = Nothing
        Me.聘用部门.VisibleButtons = C1.Win.C1Input.DropDownControlButtonFlags.DropDown
        Me.聘用部门.VisualStyle = C1.Win.C1Input.VisualStyle.System
        '
        'Frm职称评定
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(603, 339)
        Me.Controls.Add(Me.聘用部门)
        Me.Controls.Add(Me.聘用起始日期)
        Me.Controls.Add(Me.职称电脑取得日期)
        Me.Controls.Add(Me.职称外语取得日期)
        Me.Controls.Add(Me.聘用终止日期)
        Me.Controls.Add(Me.取得日期)
        Me.Controls.Add(Me.职称外语)
        Me.Controls.Add(Me.职称电脑)
        Me.Controls.Add(Me.岗位)
        Me.Controls.Add(Me.取得方式)
        Me.Controls.Add(Me.职称)
        Me.Controls.Add(Me.职员代码)
        Me.Controls.Add(Me.备注)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.部门)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.职员姓名)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.BtnOK)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm职称评定"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "职称评定"
        CType(Me.职员代码, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.聘用部门, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BtnCancel As C1.Win.C1Input.C1Button
    Friend WithEvents BtnOK As C1.Win.C1Input.C1Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents 职员姓名 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents 部门 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents 备注 As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents 职员代码 As C1.Win.C1Input.C1DropDownControl
    Friend WithEvents 职称 As System.Windows.Forms.ComboBox
    Friend WithEvents 取得方式 As System.Windows.Forms.ComboBox
    Friend WithEvents 岗位 As System.Windows.Forms.ComboBox
    Friend WithEvents 职称电脑 As System.Windows.Forms.ComboBox
    Friend WithEvents 职称外语 As System.Windows.Forms.ComboBox
    Friend WithEvents 取得日期 As System.Windows.Forms.DateTimePicker
    Friend WithEvents 聘用终止日期 As System.Windows.Forms.DateTimePicker
    Friend WithEvents 职称外语取得日期 As System.Windows.Forms.DateTimePicker
    Friend WithEvents 职称电脑取得日期 As System.Windows.Forms.DateTimePicker
    Friend WithEvents 聘用起始日期 As System.Windows.Forms.DateTimePicker
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents 聘用部门 As C1.Win.C1Input.C1DropDownControl
End Class
