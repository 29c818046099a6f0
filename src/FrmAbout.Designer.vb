<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAbout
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
        Me.标题 = New System.Windows.Forms.Label
        Me.版本 = New System.Windows.Forms.Label
        Me.网址 = New System.Windows.Forms.LinkLabel
        Me.销售专线 = New System.Windows.Forms.Label
        Me.技术支持 = New System.Windows.Forms.Label
        Me.BtnOK = New C1.Win.C1Input.C1Button
        Me.SuspendLayout()
        '
        '标题
        '
        Me.标题.AutoSize = True
        Me.标题.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold)
        Me.标题.Location = New System.Drawing.Point(24, 20)
        Me.标题.Name = "标题"
        Me.标题.Size = New System.Drawing.Size(144, 16)
        Me.标题.TabIndex = 0
        Me.标题.Text = "人事工资管理系统"
        '
        '版本
        '
        Me.版本.AutoSize = True
        Me.版本.Location = New System.Drawing.Point(26, 50)
        Me.版本.Name = "版本"
        Me.版本.Size = New System.Drawing.Size(29, 12)
        Me.版本.TabIndex = 1
        Me.版本.Text = "版本"
        '
        '网址
        '
        Me.网址.AutoSize = True
        Me.网址.Location = New System.Drawing.Point(26, 74)
        Me.网址.Name = "网址"
        Me.网址.Size = New System.Drawing.Size(161, 12)
        Me.网址.TabIndex = 2
        Me.网址.TabStop = True
        Me.网址.Text = "http://www.hrsuite.example"
        '
        '销售专线
        '
        Me.销售专线.AutoSize = True
        Me.销售专线.Location = New System.Drawing.Point(26, 98)
        Me.销售专线.Name = "销售专线"
        Me.销售专线.Size = New System.Drawing.Size(143, 12)
        Me.销售专线.TabIndex = 3
        Me.销售专线.Text = "销售专线：400-000-0000"
        '
        '技术支持
        '
        Me.技术支持.AutoSize = True
        Me.技术支持.Location = New System.Drawing.Point(26, 122)
        Me.技术支持.Name = "技术支持"
        Me.技术支持.Size = New System.Drawing.Size(143, 12)
        Me.技术支持.TabIndex = 4
        Me.技术支持.Text = "技术支持：020-00000000"
        '
        'BtnOK
        '
        Me.BtnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.BtnOK.Location = New System.Drawing.Point(264, 156)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(75, 23)
        Me.BtnOK.TabIndex = 5
        Me.BtnOK.Text = "确定"
        Me.BtnOK.UseVisualStyleBackColor = True
        Me.BtnOK.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'FrmAbout
        '
        Me.AcceptButton = Me.BtnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.CancelButton = Me.BtnOK
        Me.ClientSize = New System.Drawing.Size(356, 194)
        Me.Controls.Add(Me.标题)
        Me.Controls.Add(Me.版本)
        Me.Controls.Add(Me.网址)
        Me.Controls.Add(Me.销售专线)
        Me.Controls.Add(Me.技术支持)
        Me.Controls.Add(Me.BtnOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmAbout"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "关于"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents 标题 As System.Windows.Forms.Label
    Friend WithEvents 版本 As System.Windows.Forms.Label
    Friend WithEvents 网址 As System.Windows.Forms.LinkLabel
    Friend WithEvents 销售专线 As System.Windows.Forms.Label
    Friend WithEvents 技术支持 As System.Windows.Forms.Label
    Friend WithEvents BtnOK As C1.Win.C1Input.C1Button
End Class
