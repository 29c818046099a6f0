<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm证照管理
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm证照管理))
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.BtnCancel = New C1.Win.C1Input.C1Button
        Me.BtnOK = New C1.Win.C1Input.C1Button
        Me.证照编号 = New System.Windows.Forms.TextBox
        Me.证照名称 = New System.Windows.Forms.TextBox
        Me.发证机构 = New System.Windows.Forms.TextBox
        Me.取得日期 = New System.Windows.Forms.DateTimePicker
        Me.失效日期 = New System.Windows.Forms.DateTimePicker
        Me.图片路径 = New C1.Win.C1Input.C1DropDownControl
        Me.职员代码 = New C1.Win.C1Input.C1DropDownControl
        Me.部门 = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.职员姓名 = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.证照类型 = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.图片路径, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.职员代码, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(49, 67)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "证照编号："
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(294, 67)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 12)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "证照名称："
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(49, 119)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(65, 12)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "发证机构："
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(49, 93)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(65, 12)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "取得日期："
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(294, 93)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(65, 12)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "失效日期："
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(49, 145)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(65, 12)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "图片路径："
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.PictureBox1)
        Me.GroupBox1.Location = New System.Drawing.Point(51, 170)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(486, 200)
        Me.GroupBox1.TabIndex = 7
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "证照缩略图"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox1.Location = New System.Drawing.Point(3, 17)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(480, 180)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'BtnCancel
        '
        Me.BtnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCancel.Location = New System.Drawing.Point(456, 385)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(75, 23)
        Me.BtnCancel.TabIndex = 70
        Me.BtnCancel.Text = "取消"
        Me.BtnCancel.UseVisualStyleBackColor = True
        Me.BtnCancel.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BtnOK
        '
        Me.BtnOK.Location = New System.Drawing.Point(361, 385)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(75, 23)
        Me.BtnOK.TabIndex = 69
        Me.BtnOK.Text = "确定"
        Me.BtnOK.UseVisualStyleBackColor = True
        Me.BtnOK.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        '证照编号
        '
        Me.证照编号.Location = New System.Drawing.Point(118, 63)
        Me.证照编号.Name = "证照编号"
        Me.证照编号.Size = New System.Drawing.Size(172, 21)
        Me.证照编号.TabIndex = 71
        '
        '证照名称
        '
        Me.证照名称.Location = New System.Drawing.Point(363, 63)
        Me.证照名称.Name = "证照名称"
        Me.证照名称.Size = New System.Drawing.Size(172, 21)
        Me.证照名称.TabIndex = 72
        '
        '发证机构
        '
        Me.发证机构.Location = New System.Drawing.Point(118, 115)
        Me.发证机构.Name = "发证机构"
        Me.发证机构.Size = New System.Drawing.Size(416, 21)
        Me.发证机构.TabIndex = 74
        '
        '取得日期
        '
        Me.取得日期.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.取得日期.Location = New System.Drawing.Point(118, 89)
        Me.取得日期.Name = "取得日期"
        Me.取得日期.ShowCheckBox = True
        Me.取得日期.ShowUpDown = True
        Me.取得日期.Size = New System.Drawing.Size(172, 21)
        Me.取得日期.TabIndex = 75
        '
        '失效日期
        '
        Me.失效日期.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.失效日期.Location = New System.Drawing.Point(363, 89)
        Me.失效日期.Name = "失效日期"
        Me.失效日期.ShowCheckBox = True
        Me.失效日期.ShowUpDown = True
        Me.失效日期.Size = New System.Drawing.Size(172, 21)
        Me.失效日期.TabIndex = 76
        '
        '图片路径
        '
        Me.图片路径.Location = New System.Drawing.Point(118, 141)
        Me.图片路径.Name = "图片路径"
        Me.图片路径.Size = New System.Drawing.Size(417, 21)
        Me.图片路径.TabIndex = 158
        Me.图片路径.Tag = Nothing
        Me.图片路径.VisibleButtons = C1.Win.C1Input.DropDownControlButtonFlags.Modal
        Me.图片路径.VisualStyle = C1.Win.C1Input.VisualStyle.System
        '
        '职员代码
        '
        Me.职员代码.Location = New System.Drawing.Point(118, 11)
        Me.职员代码.Name = "职员代码"
        Me.职员代码.Size = New System.Drawing.Size(172, 21)
        Me.职员代码.TabIndex = 180
        Me.职员代码.Tag = Nothing
        Me.职员代码.VisibleButtons = C1.Win.C1Input.DropDownControlButtonFlags.Modal
        Me.职员代码.VisualStyle = C1.Win.C1Input.VisualStyle.System
        '
        '部门
        '
        Me.部门.Location = New System.Drawing.Point(118, 37)
        Me.部门.Name = "部门"
        Me.部门.ReadOnly = True
        Me.部门.Size = New System.Drawing.Size(172, 21)
        Me.部门.TabIndex = 179
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(49, 41)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(65, 12)
        Me.Label9.TabIndex = 178
        Me.Label9.Text = "部    门："
        '
        '职员姓名
        '
        Me.职员姓名.Location = New System.Drawing.Point(363, 11)
        Me.职员姓名.Name = "职员姓名"
        Me.职员姓名.ReadOnly = True
        Me.职员姓名.Size = New System.Drawing.Size(172, 21)
        Me.职员姓名.TabIndex = 177
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(294, 15)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(65, 12)
        Me.Label10.TabIndex = 176
        Me.Label10.Text = "职员名称："
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(49, 15)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(65, 12)
        Me.Label11.TabIndex = 175
        Me.Label11.Text = "职员代码："
        '
        '证照类型
        '
        Me.证照类型.FormattingEnabled = True
        Me.证照类型.Location = New System.Drawing.Point(363, 37)
        Me.证照类型.Name = "证照类型"
        Me.证照类型.Size = New System.Drawing.Size(172, 20)
        Me.证照类型.TabIndex = 174
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(294, 41)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(65, 12)
        Me.Label3.TabIndex = 173
        Me.Label3.Text = "证照类型："
        '
        'Frm证照管理
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(587, 425)
        Me.Controls.Add(Me.职员代码)
        Me.Controls.Add(Me.部门)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.职员姓名)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.证照类型)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.图片路径)
        Me.Controls.Add(Me.失效日期)
        Me.Controls.Add(Me.取得日期)
        Me.Controls.Add(Me.发证机构)
        Me.Controls.Add(Me.证照名称)
        Me.Controls.Add(Me.证照编号)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.BtnOK)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm证照管理"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "证照管理"
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.图片路径, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.职员代码, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents BtnCancel As C1.Win.C1Input.C1Button
    Friend WithEvents BtnOK As C1.Win.C1Input.C1Button
    Friend WithEvents 证照编号 As System.Windows.Forms.TextBox
    Friend WithEvents 证照名称 As System.Windows.Forms.TextBox
    Friend WithEvents 发证机构 As System.Windows.Forms.TextBox
    Friend WithEvents 取得日期 As System.Windows.Forms.DateTimePicker
    Friend WithEvents 失效日期 As System.Windows.Forms.DateTimePicker
    Friend WithEvents 图片路径 As C1.Win.C1Input.C1DropDownControl
    Friend WithEvents 职员代码 As C1.Win.C1Input.C1DropDownControl
    Friend WithEvents 部门 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents 职员姓名 As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents 证照类型 As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
