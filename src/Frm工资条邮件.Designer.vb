<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm工资条邮件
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.端口 = New System.Windows.Forms.TextBox
        Me.密码 = New System.Windows.Forms.TextBox
        Me.账号 = New System.Windows.Forms.TextBox
        Me.安全连接 = New System.Windows.Forms.CheckBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.身份验证 = New System.Windows.Forms.CheckBox
        Me.邮件服务器 = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.BtnOK = New C1.Win.C1Input.C1Button
        Me.BtnCancel = New C1.Win.C1Input.C1Button
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.发件人 = New System.Windows.Forms.TextBox
        Me.邮件主题 = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.邮件项目 = New System.Windows.Forms.ComboBox
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.端口)
        Me.GroupBox1.Controls.Add(Me.密码)
        Me.GroupBox1.Controls.Add(Me.账号)
        Me.GroupBox1.Controls.Add(Me.安全连接)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.身份验证)
        Me.GroupBox1.Controls.Add(Me.邮件服务器)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 70)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(418, 172)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "邮件服务器"
        '
        '端口
        '
        Me.端口.Location = New System.Drawing.Point(172, 122)
        Me.端口.Name = "端口"
        Me.端口.Size = New System.Drawing.Size(217, 21)
        Me.端口.TabIndex = 9
        Me.端口.Text = "25"
        '
        '密码
        '
        Me.密码.Location = New System.Drawing.Point(172, 97)
        Me.密码.Name = "密码"
        Me.密码.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.密码.Size = New System.Drawing.Size(217, 21)
        Me.密码.TabIndex = 8
        '
        '账号
        '
        Me.账号.Location = New System.Drawing.Point(172, 72)
        Me.账号.Name = "账号"
        Me.账号.Size = New System.Drawing.Size(217, 21)
        Me.账号.TabIndex = 7
        '
        '安全连接
        '
        Me.安全连接.AutoSize = True
        Me.安全连接.Location = New System.Drawing.Point(172, 147)
        Me.安全连接.Name = "安全连接"
        Me.安全连接.Size = New System.Drawing.Size(174, 16)
        Me.安全连接.TabIndex = 6
        Me.安全连接.Text = "此服务器要求安全连接(SSL)"
        Me.安全连接.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(66, 126)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(101, 12)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "SMTP服务器端口："
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(126, 101)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(41, 12)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "密码："
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(126, 76)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 12)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "账号："
        '
        '身份验证
        '
        Me.身份验证.AutoSize = True
        Me.身份验证.Checked = True
        Me.身份验证.CheckState = System.Windows.Forms.CheckState.Checked
        Me.身份验证.Location = New System.Drawing.Point(172, 52)
        Me.身份验证.Name = "身份验证"
        Me.身份验证.Size = New System.Drawing.Size(144, 16)
        Me.身份验证.TabIndex = 2
        Me.身份验证.Text = "SMTP服务器需身份验证"
        Me.身份验证.UseVisualStyleBackColor = True
        '
        '邮件服务器
        '
        Me.邮件服务器.Location = New System.Drawing.Point(172, 27)
        Me.邮件服务器.Name = "邮件服务器"
        Me.邮件服务器.Size = New System.Drawing.Size(217, 21)
        Me.邮件服务器.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(30, 31)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(137, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "发送邮件服务器(SMTP)："
        '
        'BtnOK
        '
        Me.BtnOK.Location = New System.Drawing.Point(274, 261)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(75, 23)
        Me.BtnOK.TabIndex = 13
        Me.BtnOK.Text = "开始发送"
        Me.BtnOK.UseVisualStyleBackColor = True
        Me.BtnOK.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BtnCancel
        '
        Me.BtnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCancel.Location = New System.Drawing.Point(355, 261)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(75, 23)
        Me.BtnCancel.TabIndex = 12
        Me.BtnCancel.Text = "取消"
        Me.BtnCancel.UseVisualStyleBackColor = True
        Me.BtnCancel.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(24, 16)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(53, 12)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "发件人："
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 45)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(65, 12)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "邮件主题："
        '
        '发件人
        '
        Me.发件人.Location = New System.Drawing.Point(80, 12)
        Me.发件人.Name = "发件人"
        Me.发件人.Size = New System.Drawing.Size(321, 21)
        Me.发件人.TabIndex = 16
        '
        '邮件主题
        '
        Me.邮件主题.Location = New System.Drawing.Point(80, 41)
        Me.邮件主题.Name = "邮件主题"
        Me.邮件主题.Size = New System.Drawing.Size(321, 21)
        Me.邮件主题.TabIndex = 17
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(12, 266)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(65, 12)
        Me.Label7.TabIndex = 18
        Me.Label7.Text = "邮件项目："
        '
        '邮件项目
        '
        Me.邮件项目.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.邮件项目.FormattingEnabled = True
        Me.邮件项目.Location = New System.Drawing.Point(80, 261)
        Me.邮件项目.Name = "邮件项目"
        Me.邮件项目.Size = New System.Drawing.Size(121, 20)
        Me.邮件项目.TabIndex = 19
        '
        'Frm工资条邮件
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(442, 298)
        Me.Controls.Add(Me.邮件项目)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.邮件主题)
        Me.Controls.Add(Me.发件人)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.BtnOK)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.GroupBox1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm工资条邮件"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "工资条邮件"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents 身份验证 As System.Windows.Forms.CheckBox
    Friend WithEvents 邮件服务器 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents BtnOK As C1.Win.C1Input.C1Button
    Friend WithEvents BtnCancel As C1.Win.C1Input.C1Button
    Friend WithEvents 端口 As System.Windows.Forms.TextBox
    Friend WithEvents 密码 As System.Windows.Forms.TextBox
    Friend WithEvents 账号 As System.Windows.Forms.TextBox
    Friend WithEvents 安全连接 As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents 发件人 As System.Windows.Forms.TextBox
    Friend WithEvents 邮件主题 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents 邮件项目 As System.Windows.Forms.ComboBox
End Class
