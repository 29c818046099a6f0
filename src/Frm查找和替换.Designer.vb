<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm查找和替换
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabFind = New System.Windows.Forms.TabPage
        Me.Label1 = New System.Windows.Forms.Label
        Me.F查找内容 = New System.Windows.Forms.TextBox
        Me.F精确匹配 = New System.Windows.Forms.CheckBox
        Me.F突出显示 = New System.Windows.Forms.CheckBox
        Me.查找全部 = New C1.Win.C1Input.C1Button
        Me.查找下一个 = New C1.Win.C1Input.C1Button
        Me.TabReplace = New System.Windows.Forms.TabPage
        Me.Label2 = New System.Windows.Forms.Label
        Me.R查找内容 = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.R替换内容 = New System.Windows.Forms.TextBox
        Me.R全列替换 = New System.Windows.Forms.CheckBox
        Me.R列名 = New System.Windows.Forms.ComboBox
        Me.R精确匹配 = New System.Windows.Forms.CheckBox
        Me.R突出显示 = New System.Windows.Forms.CheckBox
        Me.全部替换 = New C1.Win.C1Input.C1Button
        Me.替换 = New C1.Win.C1Input.C1Button
        Me.BtnClose = New C1.Win.C1Input.C1Button
        Me.TabControl1.SuspendLayout()
        Me.TabFind.SuspendLayout()
        Me.TabReplace.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabFind)
        Me.TabControl1.Controls.Add(Me.TabReplace)
        Me.TabControl1.Location = New System.Drawing.Point(8, 8)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(404, 160)
        Me.TabControl1.TabIndex = 0
        '
        'TabFind
        '
        Me.TabFind.Controls.Add(Me.Label1)
        Me.TabFind.Controls.Add(Me.F查找内容)
        Me.TabFind.Controls.Add(Me.F精确匹配)
        Me.TabFind.Controls.Add(Me.F突出显示)
        Me.TabFind.Controls.Add(Me.查找全部)
        Me.TabFind.Controls.Add(Me.查找下一个)
        Me.TabFind.Location = New System.Drawing.Point(4, 22)
        Me.TabFind.Name = "TabFind"
        Me.TabFind.Padding = New System.Windows.Forms.Padding(3)
        Me.TabFind.Size = New System.Drawing.Size(396, 134)
        Me.TabFind.TabIndex = 0
        Me.TabFind.Text = "查找"
        Me.TabFind.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "查找内容："
        '
        'F查找内容
        '
        Me.F查找内容.Location = New System.Drawing.Point(80, 15)
        Me.F查找内容.Name = "F查找内容"
        Me.F查找内容.Size = New System.Drawing.Size(200, 21)
        Me.F查找内容.TabIndex = 1
        '
        'F精确匹配
        '
        Me.F精确匹配.AutoSize = True
        Me.F精确匹配.Location = New System.Drawing.Point(80, 48)
        Me.F精确匹配.Name = "F精确匹配"
        Me.F精确匹配.Size = New System.Drawing.Size(72, 16)
        Me.F精确匹配.TabIndex = 2
        Me.F精确匹配.Text = "精确匹配"
        Me.F精确匹配.UseVisualStyleBackColor = True
        '
        'F突出显示
        '
        Me.F突出显示.AutoSize = True
        Me.F突出显示.Checked = True
        Me.F突出显示.CheckState = System.Windows.Forms.CheckState.Checked
        Me.F突出显示.Location = New System.Drawing.Point(80, 72)
        Me.F突出显示.Name = "F突出显示"
        Me.F突出显示.Size = New System.Drawing.Size(72, 16)
        Me.F突出显示.TabIndex = 3
        Me.F突出显示.Text = "突出显示"
        Me.F突出显示.UseVisualStyleBackColor = True
        '
        '查找全部
        '
        Me.查找全部.Location = New System.Drawing.Point(300, 13)
        Me.查找全部.Name = "查找全部"
        Me.查找全部.Size = New System.Drawing.Size(80, 23)
        Me.查找全部.TabIndex = 4
        Me.查找全部.Text = "查找全部"
        Me.查找全部.UseVisualStyleBackColor = True
        Me.查找全部.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        '查找下一个
        '
        Me.查找下一个.Location = New System.Drawing.Point(300, 44)
        Me.查找下一个.Name = "查找下一个"
        Me.查找下一个.Size = New System.Drawing.Size(80, 23)
        Me.查找下一个.TabIndex = 5
        Me.查找下一个.Text = "查找下一个"
        Me.查找下一个.UseVisualStyleBackColor = True
        Me.查找下一个.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'TabReplace
        '
        Me.TabReplace.Controls.Add(Me.Label2)
        Me.TabReplace.Controls.Add(Me.R查找内容)
        Me.TabReplace.Controls.Add(Me.Label3)
        Me.TabReplace.Controls.Add(Me.R替换内容)
        Me.TabReplace.Controls.Add(Me.R全列替换)
        Me.TabReplace.Controls.Add(Me.R列名)
        Me.TabReplace.Controls.Add(Me.R精确匹配)
        Me.TabReplace.Controls.Add(Me.R突出显示)
        Me.TabReplace.Controls.Add(Me.全部替换)
        Me.TabReplace.Controls.Add(Me.替换)
        Me.TabReplace.Location = New System.Drawing.Point(4, 22)
        Me.TabReplace.Name = "TabReplace"
        Me.TabReplace.Padding = New System.Windows.Forms.Padding(3)
        Me.TabReplace.Size = New System.Drawing.Size(396, 134)
        Me.TabReplace.TabIndex = 1
        Me.TabReplace.Text = "替换"
        Me.TabReplace.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 18)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 12)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "查找内容："
        '
        'R查找内容
        '
        Me.R查找内容.Location = New System.Drawing.Point(80, 15)
        Me.R查找内容.Name = "R查找内容"
        Me.R查找内容.Size = New System.Drawing.Size(200, 21)
        Me.R查找内容.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(10, 46)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(53, 12)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "替换为："
        '
        'R替换内容
        '
        Me.R替换内容.Location = New System.Drawing.Point(80, 43)
        Me.R替换内容.Name = "R替换内容"
        Me.R替换内容.Size = New System.Drawing.Size(200, 21)
        Me.R替换内容.TabIndex = 3
        '
        'R全列替换
        '
        Me.R全列替换.AutoSize = True
        Me.R全列替换.Location = New System.Drawing.Point(8, 74)
        Me.R全列替换.Name = "R全列替换"
        Me.R全列替换.Size = New System.Drawing.Size(72, 16)
        Me.R全列替换.TabIndex = 4
        Me.R全列替换.Text = "全列替换"
        Me.R全列替换.UseVisualStyleBackColor = True
        '
        'R列名
        '
        Me.R列名.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.R列名.Enabled = False
        Me.R列名.FormattingEnabled = True
        Me.R列名.Location = New System.Drawing.Point(80, 72)
        Me.R列名.Name = "R列名"
        Me.R列名.Size = New System.Drawing.Size(200, 20)
        Me.R列名.TabIndex = 5
        '
        'R精确匹配
        '
        Me.R精确匹配.AutoSize = True
        Me.R精确匹配.Location = New System.Drawing.Point(80, 102)
        Me.R精确匹配.Name = "R精确匹配"
        Me.R精确匹配.Size = New System.Drawing.Size(72, 16)
        Me.R精确匹配.TabIndex = 6
        Me.R精确匹配.Text = "精确匹配"
        Me.R精确匹配.UseVisualStyleBackColor = True
        '
        'R突出显示
        '
        Me.R突出显示.AutoSize = True
        Me.R突出显示.Checked = True
        Me.R突出显示.CheckState = System.Windows.Forms.CheckState.Checked
        Me.R突出显示.Location = New System.Drawing.Point(170, 102)
        Me.R突出显示.Name = "R突出显示"
        Me.R突出显示.Size = New System.Drawing.Size(72, 16)
        Me.R突出显示.TabIndex = 7
        Me.R突出显示.Text = "突出显示"
        Me.R突出显示.UseVisualStyleBackColor = True
        '
        '全部替换
        '
        Me.全部替换.Location = New System.Drawing.Point(300, 13)
        Me.全部替换.Name = "全部替换"
        Me.全部替换.Size = New System.Drawing.Size(80, 23)
        Me.全部替换.TabIndex = 8
        Me.全部替换.Text = "全部替换"
        Me.全部替换.UseVisualStyleBackColor = True
        Me.全部替换.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        '替换
        '
        Me.替换.Location = New System.Drawing.Point(300, 44)
        Me.替换.Name = "替换"
        Me.替换.Size = New System.Drawing.Size(80, 23)
        Me.替换.TabIndex = 9
        Me.替换.Text = "替换"
        Me.替换.UseVisualStyleBackColor = True
        Me.替换.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BtnClose
        '
        Me.BtnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnClose.Location = New System.Drawing.Point(337, 176)
        Me.BtnClose.Name = "BtnClose"
        Me.BtnClose.Size = New System.Drawing.Size(75, 23)
        Me.BtnClose.TabIndex = 1
        Me.BtnClose.Text = "关闭"
        Me.BtnClose.UseVisualStyleBackColor = True
        Me.BtnClose.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'Frm查找和替换
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.CancelButton = Me.BtnClose
        Me.ClientSize = New System.Drawing.Size(420, 208)
        Me.Controls.Add(Me.BtnClose)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm查找和替换"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "查找和替换"
        Me.TabControl1.ResumeLayout(False)
        Me.TabFind.ResumeLayout(False)
        Me.TabFind.PerformLayout()
        Me.TabReplace.ResumeLayout(False)
        Me.TabReplace.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabFind As System.Windows.Forms.TabPage
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents F查找内容 As System.Windows.Forms.TextBox
    Friend WithEvents F精确匹配 As System.Windows.Forms.CheckBox
    Friend WithEvents F突出显示 As System.Windows.Forms.CheckBox
    Friend WithEvents 查找全部 As C1.Win.C1Input.C1Button
    Friend WithEvents 查找下一个 As C1.Win.C1Input.C1Button
    Friend WithEvents TabReplace As System.Windows.Forms.TabPage
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents R查找内容 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents R替换内容 As System.Windows.Forms.TextBox
    Friend WithEvents R全列替换 As System.Windows.Forms.CheckBox
    Friend WithEvents R列名 As System.Windows.Forms.ComboBox
    Friend WithEvents R精确匹配 As System.Windows.Forms.CheckBox
    Friend WithEvents R突出显示 As System.Windows.Forms.CheckBox
    Friend WithEvents 全部替换 As C1.Win.C1Input.C1Button
    Friend WithEvents 替换 As C1.Win.C1Input.C1Button
    Friend WithEvents BtnClose As C1.Win.C1Input.C1Button
End Class
