<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm工资条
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm工资条))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.项目字体 = New C1.Win.C1Input.C1DropDownControl
        Me.Label1 = New System.Windows.Forms.Label
        Me.RowSpace = New System.Windows.Forms.NumericUpDown
        Me.RowHeight = New System.Windows.Forms.NumericUpDown
        Me.列名字体 = New C1.Win.C1Input.C1DropDownControl
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.BtnCancel = New C1.Win.C1Input.C1Button
        Me.BtnOK = New C1.Win.C1Input.C1Button
        Me.GroupBox1.SuspendLayout()
        CType(Me.项目字体, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RowSpace, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RowHeight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.列名字体, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.项目字体)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.RowSpace)
        Me.GroupBox1.Controls.Add(Me.RowHeight)
        Me.GroupBox1.Controls.Add(Me.列名字体)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(392, 108)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "打印格式设置(单位：毫米)"
        '
        '项目字体
        '
        Me.项目字体.Location = New System.Drawing.Point(267, 66)
        Me.项目字体.Name = "项目字体"
        Me.项目字体.Size = New System.Drawing.Size(115, 21)
        Me.项目字体.TabIndex = 7
        Me.项目字体.Tag = Nothing
        Me.项目字体.Text = "C1DropDownControl1"
        Me.项目字体.TextDetached = True
        Me.项目字体.VisibleButtons = C1.Win.C1Input.DropDownControlButtonFlags.Modal
        Me.项目字体.VisualStyle = C1.Win.C1Input.VisualStyle.System
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(198, 70)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 12)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "项目字体："
        '
        'RowSpace
        '
        Me.RowSpace.Location = New System.Drawing.Point(267, 29)
        Me.RowSpace.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.RowSpace.Name = "RowSpace"
        Me.RowSpace.Size = New System.Drawing.Size(115, 21)
        Me.RowSpace.TabIndex = 5
        '
        'RowHeight
        '
        Me.RowHeight.Location = New System.Drawing.Point(79, 29)
        Me.RowHeight.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.RowHeight.Name = "RowHeight"
        Me.RowHeight.Size = New System.Drawing.Size(112, 21)
        Me.RowHeight.TabIndex = 4
        '
        '列名字体
        '
        Me.列名字体.Location = New System.Drawing.Point(79, 66)
        Me.列名字体.Name = "列名字体"
        Me.列名字体.Size = New System.Drawing.Size(115, 21)
        Me.列名字体.TabIndex = 5
        Me.列名字体.Tag = Nothing
        Me.列名字体.Text = "MyFont"
        Me.列名字体.TextDetached = True
        Me.列名字体.VisibleButtons = C1.Win.C1Input.DropDownControlButtonFlags.Modal
        Me.列名字体.VisualStyle = C1.Win.C1Input.VisualStyle.System
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(10, 70)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(65, 12)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "列名字体："
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(197, 33)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(65, 12)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "行 间 距："
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(11, 33)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 12)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "行　  高："
        '
        'BtnCancel
        '
        Me.BtnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCancel.Location = New System.Drawing.Point(306, 138)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(75, 23)
        Me.BtnCancel.TabIndex = 9
        Me.BtnCancel.Text = "取消"
        Me.BtnCancel.UseVisualStyleBackColor = True
        Me.BtnCancel.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BtnOK
        '
        Me.BtnOK.Location = New System.Drawing.Point(207, 138)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(75, 23)
        Me.BtnOK.TabIndex = 11
        Me.BtnOK.Text = "确定"
        Me.BtnOK.UseVisualStyleBackColor = True
        Me.BtnOK.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'Frm工资条
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(417, 175)
        Me.Controls.Add(Me.BtnOK)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm工资条"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "工资条"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.项目字体, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RowSpace, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RowHeight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.列名字体, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents RowSpace As System.Windows.Forms.NumericUpDown
    Friend WithEvents RowHeight As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents 列名字体 As C1.Win.C1Input.C1DropDownControl
    Friend WithEvents BtnCancel As C1.Win.C1Input.C1Button
    Friend WithEvents BtnOK As C1.Win.C1Input.C1Button
    Friend WithEvents 项目字体 As C1.Win.C1Input.C1DropDownControl
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
