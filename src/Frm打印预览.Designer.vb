<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm打印预览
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
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.BtnOK = New C1.Win.C1Input.C1Button
        Me.BtnCancel = New C1.Win.C1Input.C1Button
        Me.Btn上一页 = New C1.Win.C1Input.C1Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.页码 = New System.Windows.Forms.NumericUpDown
        Me.Label2 = New System.Windows.Forms.Label
        Me.PageCount = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Btn下一页 = New C1.Win.C1Input.C1Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.缩放 = New System.Windows.Forms.NumericUpDown
        Me.Btn整页 = New C1.Win.C1Input.C1Button
        Me.PrintPreviewControl1 = New System.Windows.Forms.PrintPreviewControl
        Me.Panel1.SuspendLayout()
        CType(Me.页码, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.缩放, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.BtnOK)
        Me.Panel1.Controls.Add(Me.BtnCancel)
        Me.Panel1.Controls.Add(Me.Btn上一页)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.页码)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.PageCount)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Btn下一页)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.缩放)
        Me.Panel1.Controls.Add(Me.Btn整页)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(784, 36)
        Me.Panel1.TabIndex = 0
        '
        'BtnOK
        '
        Me.BtnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.BtnOK.Location = New System.Drawing.Point(8, 6)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(70, 23)
        Me.BtnOK.TabIndex = 0
        Me.BtnOK.Text = "打印"
        Me.BtnOK.UseVisualStyleBackColor = True
        Me.BtnOK.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BtnCancel
        '
        Me.BtnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCancel.Location = New System.Drawing.Point(84, 6)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(70, 23)
        Me.BtnCancel.TabIndex = 1
        Me.BtnCancel.Text = "关闭"
        Me.BtnCancel.UseVisualStyleBackColor = True
        Me.BtnCancel.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'Btn上一页
        '
        Me.Btn上一页.Location = New System.Drawing.Point(172, 6)
        Me.Btn上一页.Name = "Btn上一页"
        Me.Btn上一页.Size = New System.Drawing.Size(60, 23)
        Me.Btn上一页.TabIndex = 2
        Me.Btn上一页.Text = "上一页"
        Me.Btn上一页.UseVisualStyleBackColor = True
        Me.Btn上一页.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(238, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(17, 12)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "第"
        '
        '页码
        '
        Me.页码.Location = New System.Drawing.Point(256, 7)
        Me.页码.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.页码.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.页码.Name = "页码"
        Me.页码.Size = New System.Drawing.Size(50, 21)
        Me.页码.TabIndex = 4
        Me.页码.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(308, 11)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 12)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "页，共"
        '
        'PageCount
        '
        Me.PageCount.AutoSize = True
        Me.PageCount.Location = New System.Drawing.Point(350, 11)
        Me.PageCount.Name = "PageCount"
        Me.PageCount.Size = New System.Drawing.Size(11, 12)
        Me.PageCount.TabIndex = 6
        Me.PageCount.Text = "1"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(378, 11)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(17, 12)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "页"
        '
        'Btn下一页
        '
        Me.Btn下一页.Location = New System.Drawing.Point(400, 6)
        Me.Btn下一页.Name = "Btn下一页"
        Me.Btn下一页.Size = New System.Drawing.Size(60, 23)
        Me.Btn下一页.TabIndex = 8
        Me.Btn下一页.Text = "下一页"
        Me.Btn下一页.UseVisualStyleBackColor = True
        Me.Btn下一页.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(478, 11)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 12)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "缩放(%)："
        '
        '缩放
        '
        Me.缩放.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.缩放.Location = New System.Drawing.Point(536, 7)
        Me.缩放.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.缩放.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.缩放.Name = "缩放"
        Me.缩放.Size = New System.Drawing.Size(55, 21)
        Me.缩放.TabIndex = 10
        Me.缩放.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'Btn整页
        '
        Me.Btn整页.Location = New System.Drawing.Point(598, 6)
        Me.Btn整页.Name = "Btn整页"
        Me.Btn整页.Size = New System.Drawing.Size(60, 23)
        Me.Btn整页.TabIndex = 11
        Me.Btn整页.Text = "整页"
        Me.Btn整页.UseVisualStyleBackColor = True
        Me.Btn整页.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'PrintPreviewControl1
        '
        Me.PrintPreviewControl1.AutoZoom = True
        Me.PrintPreviewControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PrintPreviewControl1.Location = New System.Drawing.Point(0, 36)
        Me.PrintPreviewControl1.Name = "PrintPreviewControl1"
        Me.PrintPreviewControl1.Size = New System.Drawing.Size(784, 526)
        Me.PrintPreviewControl1.TabIndex = 1
        '
        'Frm打印预览
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.CancelButton = Me.BtnCancel
        Me.ClientSize = New System.Drawing.Size(784, 562)
        Me.Controls.Add(Me.PrintPreviewControl1)
        Me.Controls.Add(Me.Panel1)
        Me.MinimizeBox = False
        Me.Name = "Frm打印预览"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "打印预览"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.页码, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.缩放, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents BtnOK As C1.Win.C1Input.C1Button
    Friend WithEvents BtnCancel As C1.Win.C1Input.C1Button
    Friend WithEvents Btn上一页 As C1.Win.C1Input.C1Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents 页码 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents PageCount As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Btn下一页 As C1.Win.C1Input.C1Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents 缩放 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Btn整页 As C1.Win.C1Input.C1Button
    Friend WithEvents PrintPreviewControl1 As System.Windows.Forms.PrintPreviewControl
End Class
