<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm银行文件格式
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm银行文件格式))
        Me.显示表头 = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.第1列 = New System.Windows.Forms.TabPage()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.后加 = New System.Windows.Forms.ComboBox()
        Me.总字符数 = New System.Windows.Forms.NumericUpDown()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.前加 = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.宽度类型 = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.后缀 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.前缀 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.项目 = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.分隔符 = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.列数 = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.BtnCancel = New C1.Win.C1Input.C1Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.表头 = New System.Windows.Forms.RichTextBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.小数点 = New System.Windows.Forms.CheckBox()
        Me.千分符 = New System.Windows.Forms.CheckBox()
        Me.BtnSave = New C1.Win.C1Input.C1Button()
        Me.BtnPreview = New C1.Win.C1Input.C1Button()
        Me.BtnOK = New C1.Win.C1Input.C1Button()
        Me.GroupBox1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.第1列.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.总字符数, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        CType(Me.列数, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.SuspendLayout()
        '
        '显示表头
        '
        Me.显示表头.AutoSize = True
        Me.显示表头.Checked = True
        Me.显示表头.CheckState = System.Windows.Forms.CheckState.Checked
        Me.显示表头.Location = New System.Drawing.Point(37, 20)
        Me.显示表头.Name = "显示表头"
        Me.显示表头.Size = New System.Drawing.Size(72, 16)
        Me.显示表头.TabIndex = 0
        Me.显示表头.Text = "显示表头"
        Me.显示表头.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TabControl1)
        Me.GroupBox1.Controls.Add(Me.分隔符)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.列数)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(34, 108)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(520, 181)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "表体"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.第1列)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.TabControl1.Location = New System.Drawing.Point(3, 48)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(514, 130)
        Me.TabControl1.TabIndex = 6
        '
        '第1列
        '
        Me.第1列.BackColor = System.Drawing.SystemColors.Window
        Me.第1列.Controls.Add(Me.Panel1)
        Me.第1列.Location = New System.Drawing.Point(4, 21)
        Me.第1列.Name = "第1列"
        Me.第1列.Padding = New System.Windows.Forms.Padding(3)
        Me.第1列.Size = New System.Drawing.Size(506, 105)
        Me.第1列.TabIndex = 1
        Me.第1列.Text = "第1列"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.GroupBox5)
        Me.Panel1.Controls.Add(Me.GroupBox4)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(500, 99)
        Me.Panel1.TabIndex = 0
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Panel2)
        Me.GroupBox5.Controls.Add(Me.宽度类型)
        Me.GroupBox5.Controls.Add(Me.Label6)
        Me.GroupBox5.Dock = System.Windows.Forms.DockStyle.Right
        Me.GroupBox5.Location = New System.Drawing.Point(253, 0)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(247, 99)
        Me.GroupBox5.TabIndex = 1
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "格式"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.后加)
        Me.Panel2.Controls.Add(Me.总字符数)
        Me.Panel2.Controls.Add(Me.Label9)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.前加)
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Enabled = False
        Me.Panel2.Location = New System.Drawing.Point(6, 40)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(238, 56)
        Me.Panel2.TabIndex = 9
        '
        '后加
        '
        Me.后加.FormattingEnabled = True
        Me.后加.Items.AddRange(New Object() {"空格", "零"})
        Me.后加.Location = New System.Drawing.Point(189, 30)
        Me.后加.Name = "后加"
        Me.后加.Size = New System.Drawing.Size(46, 20)
        Me.后加.TabIndex = 8
        Me.后加.Text = "空格"
        '
        '总字符数
        '
        Me.总字符数.Location = New System.Drawing.Point(81, 3)
        Me.总字符数.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.总字符数.Name = "总字符数"
        Me.总字符数.Size = New System.Drawing.Size(154, 21)
        Me.总字符数.TabIndex = 5
        Me.总字符数.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.总字符数.Value = New Decimal(New Integer() {30, 0, 0, 0})
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(160, 32)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(29, 12)
        Me.Label9.TabIndex = 7
        Me.Label9.Text = "加："
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(10, 6)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(65, 12)
        Me.Label7.TabIndex = 1
        Me.Label7.Text = "总字符数："
        '
        '前加
        '
        Me.前加.FormattingEnabled = True
        Me.前加.Items.AddRange(New Object() {"前", "后"})
        Me.前加.Location = New System.Drawing.Point(108, 29)
        Me.前加.Name = "前加"
        Me.前加.Size = New System.Drawing.Size(46, 20)
        Me.前加.TabIndex = 6
        Me.前加.Text = "前"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(10, 32)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(101, 12)
        Me.Label8.TabIndex = 2
        Me.Label8.Text = "内容小于宽度时："
        '
        '宽度类型
        '
        Me.宽度类型.FormattingEnabled = True
        Me.宽度类型.Items.AddRange(New Object() {"固定宽度", "实际宽度"})
        Me.宽度类型.Location = New System.Drawing.Point(87, 18)
        Me.宽度类型.Name = "宽度类型"
        Me.宽度类型.Size = New System.Drawing.Size(154, 20)
        Me.宽度类型.TabIndex = 4
        Me.宽度类型.Text = "实际宽度"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(16, 21)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(65, 12)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "宽度类型："
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.后缀)
        Me.GroupBox4.Controls.Add(Me.Label5)
        Me.GroupBox4.Controls.Add(Me.前缀)
        Me.GroupBox4.Controls.Add(Me.Label4)
        Me.GroupBox4.Controls.Add(Me.项目)
        Me.GroupBox4.Controls.Add(Me.Label3)
        Me.GroupBox4.Dock = System.Windows.Forms.DockStyle.Left
        Me.GroupBox4.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(247, 99)
        Me.GroupBox4.TabIndex = 0
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "内容"
        '
        '后缀
        '
        Me.后缀.Location = New System.Drawing.Point(69, 71)
        Me.后缀.Name = "后缀"
        Me.后缀.Size = New System.Drawing.Size(172, 21)
        Me.后缀.TabIndex = 8
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(3, 74)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(71, 12)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "后     缀："
        '
        '前缀
        '
        Me.前缀.Location = New System.Drawing.Point(69, 44)
        Me.前缀.Name = "前缀"
        Me.前缀.Size = New System.Drawing.Size(172, 21)
        Me.前缀.TabIndex = 6
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(3, 47)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(71, 12)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "前     缀："
        '
        '项目
        '
        Me.项目.FormattingEnabled = True
        Me.项目.Location = New System.Drawing.Point(69, 18)
        Me.项目.Name = "项目"
        Me.项目.Size = New System.Drawing.Size(172, 20)
        Me.项目.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(3, 21)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(71, 12)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "项目/常数："
        '
        '分隔符
        '
        Me.分隔符.FormattingEnabled = True
        Me.分隔符.Items.AddRange(New Object() {"|", "逗号", "空格", "制表符"})
        Me.分隔符.Location = New System.Drawing.Point(360, 20)
        Me.分隔符.Name = "分隔符"
        Me.分隔符.Size = New System.Drawing.Size(88, 20)
        Me.分隔符.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(210, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(149, 12)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "列，列与列之间分隔符为："
        '
        '列数
        '
        Me.列数.Location = New System.Drawing.Point(167, 20)
        Me.列数.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.列数.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.列数.Name = "列数"
        Me.列数.Size = New System.Drawing.Size(39, 21)
        Me.列数.TabIndex = 1
        Me.列数.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(66, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(101, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "每一条记录分为："
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.RichTextBox1)
        Me.GroupBox2.Location = New System.Drawing.Point(34, 290)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(520, 88)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "预览"
        '
        'RichTextBox1
        '
        Me.RichTextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RichTextBox1.Location = New System.Drawing.Point(3, 17)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.Size = New System.Drawing.Size(514, 68)
        Me.RichTextBox1.TabIndex = 0
        Me.RichTextBox1.Text = ""
        Me.RichTextBox1.WordWrap = False
        '
        'BtnCancel
        '
        Me.BtnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCancel.Location = New System.Drawing.Point(462, 388)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(75, 23)
        Me.BtnCancel.TabIndex = 13
        Me.BtnCancel.Text = "取消"
        Me.BtnCancel.UseVisualStyleBackColor = True
        Me.BtnCancel.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.表头)
        Me.GroupBox3.Location = New System.Drawing.Point(34, 45)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(520, 61)
        Me.GroupBox3.TabIndex = 16
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "表头"
        '
        '表头
        '
        Me.表头.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.表头.Dock = System.Windows.Forms.DockStyle.Fill
        Me.表头.Location = New System.Drawing.Point(3, 17)
        Me.表头.Name = "表头"
        Me.表头.Size = New System.Drawing.Size(514, 41)
        Me.表头.TabIndex = 1
        Me.表头.Text = ""
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.小数点)
        Me.GroupBox6.Controls.Add(Me.千分符)
        Me.GroupBox6.Controls.Add(Me.显示表头)
        Me.GroupBox6.Location = New System.Drawing.Point(34, 3)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(520, 43)
        Me.GroupBox6.TabIndex = 17
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "设置"
        '
        '小数点
        '
        Me.小数点.AutoSize = True
        Me.小数点.Location = New System.Drawing.Point(377, 20)
        Me.小数点.Name = "小数点"
        Me.小数点.Size = New System.Drawing.Size(96, 16)
        Me.小数点.TabIndex = 6
        Me.小数点.Text = "不需要小数点"
        Me.小数点.UseVisualStyleBackColor = True
        '
        '千分符
        '
        Me.千分符.AutoSize = True
        Me.千分符.Location = New System.Drawing.Point(195, 20)
        Me.千分符.Name = "千分符"
        Me.千分符.Size = New System.Drawing.Size(96, 16)
        Me.千分符.TabIndex = 5
        Me.千分符.Text = "不需要千分符"
        Me.千分符.UseVisualStyleBackColor = True
        '
        'BtnSave
        '
        Me.BtnSave.Enabled = False
        Me.BtnSave.Location = New System.Drawing.Point(213, 388)
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.Size = New System.Drawing.Size(75, 23)
        Me.BtnSave.TabIndex = 18
        Me.BtnSave.Text = "引出文件"
        Me.BtnSave.UseVisualStyleBackColor = True
        Me.BtnSave.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BtnPreview
        '
        Me.BtnPreview.Location = New System.Drawing.Point(296, 388)
        Me.BtnPreview.Name = "BtnPreview"
        Me.BtnPreview.Size = New System.Drawing.Size(75, 23)
        Me.BtnPreview.TabIndex = 19
        Me.BtnPreview.Text = "生成预览"
        Me.BtnPreview.UseVisualStyleBackColor = True
        Me.BtnPreview.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BtnOK
        '
        Me.BtnOK.Location = New System.Drawing.Point(379, 388)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(75, 23)
        Me.BtnOK.TabIndex = 20
        Me.BtnOK.Text = "确定"
        Me.BtnOK.UseVisualStyleBackColor = True
        Me.BtnOK.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'Frm银行文件格式
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(589, 426)
        Me.Controls.Add(Me.BtnOK)
        Me.Controls.Add(Me.BtnPreview)
        Me.Controls.Add(Me.BtnSave)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm银行文件格式"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "银行文件格式"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.第1列.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.总字符数, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.列数, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnCancel As C1.Win.C1Input.C1Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents 分隔符 As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents 列数 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents 后缀 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents 前缀 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents 项目 As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents 后加 As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents 前加 As System.Windows.Forms.ComboBox
    Friend WithEvents 总字符数 As System.Windows.Forms.NumericUpDown
    Friend WithEvents 宽度类型 As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents 第1列 As System.Windows.Forms.TabPage
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents 显示表头 As System.Windows.Forms.CheckBox
    Friend WithEvents BtnSave As C1.Win.C1Input.C1Button
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents 千分符 As System.Windows.Forms.CheckBox
    Friend WithEvents 小数点 As System.Windows.Forms.CheckBox
    Friend WithEvents 表头 As System.Windows.Forms.RichTextBox
    Friend WithEvents BtnPreview As C1.Win.C1Input.C1Button
    Friend WithEvents BtnOK As C1.Win.C1Input.C1Button
End Class
