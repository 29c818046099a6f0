<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm账套设置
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm账套设置))
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.备份路径 = New C1.Win.C1Input.C1DropDownControl
        Me.退出提醒备份 = New System.Windows.Forms.CheckBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.备份计划间隔 = New System.Windows.Forms.NumericUpDown
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.当前期间 = New System.Windows.Forms.DateTimePicker
        Me.启用期间 = New System.Windows.Forms.DateTimePicker
        Me.结账前备份 = New System.Windows.Forms.CheckBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.单位名称 = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.BtnCancel = New C1.Win.C1Input.C1Button
        Me.BtnOK = New C1.Win.C1Input.C1Button
        Me.GroupBox2.SuspendLayout()
        CType(Me.备份路径, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.备份计划间隔, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.备份路径)
        Me.GroupBox2.Controls.Add(Me.退出提醒备份)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.备份计划间隔)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Location = New System.Drawing.Point(18, 157)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(349, 100)
        Me.GroupBox2.TabIndex = 7
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "备份参数"
        '
        '备份路径
        '
        Me.备份路径.Location = New System.Drawing.Point(120, 65)
        Me.备份路径.Name = "备份路径"
        Me.备份路径.Size = New System.Drawing.Size(212, 21)
        Me.备份路径.TabIndex = 9
        Me.备份路径.Tag = Nothing
        Me.备份路径.VisibleButtons = C1.Win.C1Input.DropDownControlButtonFlags.Modal
        Me.备份路径.VisualStyle = C1.Win.C1Input.VisualStyle.System
        '
        '退出提醒备份
        '
        Me.退出提醒备份.AutoSize = True
        Me.退出提醒备份.Location = New System.Drawing.Point(236, 33)
        Me.退出提醒备份.Name = "退出提醒备份"
        Me.退出提醒备份.Size = New System.Drawing.Size(96, 16)
        Me.退出提醒备份.TabIndex = 8
        Me.退出提醒备份.Text = "退出提醒备份"
        Me.退出提醒备份.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(213, 35)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(17, 12)
        Me.Label7.TabIndex = 7
        Me.Label7.Text = "天"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(118, 35)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(29, 12)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "每隔"
        '
        '备份计划间隔
        '
        Me.备份计划间隔.Location = New System.Drawing.Point(153, 31)
        Me.备份计划间隔.Maximum = New Decimal(New Integer() {365, 0, 0, 0})
        Me.备份计划间隔.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.备份计划间隔.Name = "备份计划间隔"
        Me.备份计划间隔.Size = New System.Drawing.Size(54, 21)
        Me.备份计划间隔.TabIndex = 4
        Me.备份计划间隔.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(22, 69)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(89, 12)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "备 份 路 径 ："
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(22, 35)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(89, 12)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "备份计划间隔："
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.当前期间)
        Me.GroupBox1.Controls.Add(Me.启用期间)
        Me.GroupBox1.Controls.Add(Me.结账前备份)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Location = New System.Drawing.Point(18, 48)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(349, 103)
        Me.GroupBox1.TabIndex = 6
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "工资结账参数"
        '
        '当前期间
        '
        Me.当前期间.CustomFormat = "yyyy年MM月"
        Me.当前期间.Enabled = False
        Me.当前期间.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.当前期间.Location = New System.Drawing.Point(93, 66)
        Me.当前期间.Name = "当前期间"
        Me.当前期间.ShowUpDown = True
        Me.当前期间.Size = New System.Drawing.Size(114, 21)
        Me.当前期间.TabIndex = 15
        Me.当前期间.TabStop = False
        '
        '启用期间
        '
        Me.启用期间.CustomFormat = "yyyy年MM月"
        Me.启用期间.Enabled = False
        Me.启用期间.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.启用期间.Location = New System.Drawing.Point(93, 27)
        Me.启用期间.Name = "启用期间"
        Me.启用期间.ShowUpDown = True
        Me.启用期间.Size = New System.Drawing.Size(114, 21)
        Me.启用期间.TabIndex = 14
        Me.启用期间.TabStop = False
        '
        '结账前备份
        '
        Me.结账前备份.AutoSize = True
        Me.结账前备份.Location = New System.Drawing.Point(236, 29)
        Me.结账前备份.Name = "结账前备份"
        Me.结账前备份.Size = New System.Drawing.Size(84, 16)
        Me.结账前备份.TabIndex = 9
        Me.结账前备份.Text = "结账前备份"
        Me.结账前备份.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(22, 70)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(65, 12)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "当前期间："
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(22, 31)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 12)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "启用期间："
        '
        '单位名称
        '
        Me.单位名称.Location = New System.Drawing.Point(87, 21)
        Me.单位名称.Name = "单位名称"
        Me.单位名称.Size = New System.Drawing.Size(280, 21)
        Me.单位名称.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 12)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "单位名称："
        '
        'BtnCancel
        '
        Me.BtnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCancel.Location = New System.Drawing.Point(275, 274)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(75, 23)
        Me.BtnCancel.TabIndex = 49
        Me.BtnCancel.Text = "取消"
        Me.BtnCancel.UseVisualStyleBackColor = True
        Me.BtnCancel.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BtnOK
        '
        Me.BtnOK.Location = New System.Drawing.Point(191, 274)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(75, 23)
        Me.BtnOK.TabIndex = 48
        Me.BtnOK.Text = "确定"
        Me.BtnOK.UseVisualStyleBackColor = True
        Me.BtnOK.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'Frm账套设置
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(382, 309)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.BtnOK)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.单位名称)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm账套设置"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "账套设置"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.备份路径, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.备份计划间隔, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents 备份计划间隔 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents 单位名称 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents 退出提醒备份 As System.Windows.Forms.CheckBox
    Friend WithEvents 结账前备份 As System.Windows.Forms.CheckBox
    Friend WithEvents 备份路径 As C1.Win.C1Input.C1DropDownControl
    Friend WithEvents 当前期间 As System.Windows.Forms.DateTimePicker
    Friend WithEvents 启用期间 As System.Windows.Forms.DateTimePicker
    Friend WithEvents BtnCancel As C1.Win.C1Input.C1Button
    Friend WithEvents BtnOK As C1.Win.C1Input.C1Button

End Class
