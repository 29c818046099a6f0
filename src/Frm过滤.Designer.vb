<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm过滤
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm过滤))
        Me.BtnCancel = New C1.Win.C1Input.C1Button
        Me.BtnOK = New C1.Win.C1Input.C1Button
        Me.BtnAllClear = New C1.Win.C1Input.C1Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.Planname = New System.Windows.Forms.ComboBox
        Me.BtnDel = New C1.Win.C1Input.C1Button
        Me.BtnSave = New C1.Win.C1Input.C1Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.BoxFilter = New System.Windows.Forms.GroupBox
        Me.c0 = New System.Windows.Forms.ComboBox
        Me.c2 = New System.Windows.Forms.ComboBox
        Me.c3 = New System.Windows.Forms.ComboBox
        Me.c4 = New System.Windows.Forms.ComboBox
        Me.c5 = New System.Windows.Forms.ComboBox
        Me.c6 = New System.Windows.Forms.ComboBox
        Me.c7 = New System.Windows.Forms.ComboBox
        Me.c8 = New System.Windows.Forms.ComboBox
        Me.c9 = New System.Windows.Forms.ComboBox
        Me.c10 = New System.Windows.Forms.ComboBox
        Me.c11 = New System.Windows.Forms.ComboBox
        Me.c12 = New System.Windows.Forms.ComboBox
        Me.c13 = New System.Windows.Forms.ComboBox
        Me.c14 = New System.Windows.Forms.ComboBox
        Me.c15 = New System.Windows.Forms.ComboBox
        Me.c16 = New System.Windows.Forms.ComboBox
        Me.c17 = New System.Windows.Forms.ComboBox
        Me.c18 = New System.Windows.Forms.ComboBox
        Me.c19 = New System.Windows.Forms.ComboBox
        Me.c20 = New System.Windows.Forms.ComboBox
        Me.c21 = New System.Windows.Forms.ComboBox
        Me.c22 = New System.Windows.Forms.ComboBox
        Me.c23 = New System.Windows.Forms.ComboBox
        Me.BoxFilter.SuspendLayout()
        Me.SuspendLayout()
        '
        'BtnCancel
        '
        Me.BtnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCancel.Location = New System.Drawing.Point(421, 257)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(75, 23)
        Me.BtnCancel.TabIndex = 47
        Me.BtnCancel.Text = "取消"
        Me.BtnCancel.UseVisualStyleBackColor = True
        Me.BtnCancel.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BtnOK
        '
        Me.BtnOK.Location = New System.Drawing.Point(337, 257)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(75, 23)
        Me.BtnOK.TabIndex = 46
        Me.BtnOK.Text = "确定"
        Me.BtnOK.UseVisualStyleBackColor = True
        Me.BtnOK.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BtnAllClear
        '
        Me.BtnAllClear.Location = New System.Drawing.Point(253, 257)
        Me.BtnAllClear.Name = "BtnAllClear"
        Me.BtnAllClear.Size = New System.Drawing.Size(75, 23)
        Me.BtnAllClear.TabIndex = 45
        Me.BtnAllClear.Text = "全部清除"
        Me.BtnAllClear.UseVisualStyleBackColor = True
        Me.BtnAllClear.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(32, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 12)
        Me.Label1.TabIndex = 42
        Me.Label1.Text = "过滤方案："
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Planname
        '
        Me.Planname.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Planname.FormattingEnabled = True
        Me.Planname.Location = New System.Drawing.Point(97, 11)
        Me.Planname.Name = "Planname"
        Me.Planname.Size = New System.Drawing.Size(230, 20)
        Me.Planname.TabIndex = 43
        '
        'BtnDel
        '
        Me.BtnDel.Location = New System.Drawing.Point(415, 9)
        Me.BtnDel.Name = "BtnDel"
        Me.BtnDel.Size = New System.Drawing.Size(75, 23)
        Me.BtnDel.TabIndex = 51
        Me.BtnDel.Text = "删除方案"
        Me.BtnDel.UseVisualStyleBackColor = True
        Me.BtnDel.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BtnSave
        '
        Me.BtnSave.Location = New System.Drawing.Point(334, 9)
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.Size = New System.Drawing.Size(75, 23)
        Me.BtnSave.TabIndex = 50
        Me.BtnSave.Text = "保存方案"
        Me.BtnSave.UseVisualStyleBackColor = True
        Me.BtnSave.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(111, 17)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 12)
        Me.Label2.TabIndex = 23
        Me.Label2.Text = "内容："
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(219, 17)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(65, 12)
        Me.Label3.TabIndex = 24
        Me.Label3.Text = "比较关系："
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(366, 17)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 12)
        Me.Label4.TabIndex = 25
        Me.Label4.Text = "比较值："
        '
        'BoxFilter
        '
        Me.BoxFilter.Controls.Add(Me.c0)
        Me.BoxFilter.Controls.Add(Me.c2)
        Me.BoxFilter.Controls.Add(Me.c3)
        Me.BoxFilter.Controls.Add(Me.c4)
        Me.BoxFilter.Controls.Add(Me.c5)
        Me.BoxFilter.Controls.Add(Me.c6)
        Me.BoxFilter.Controls.Add(Me.c7)
        Me.BoxFilter.Controls.Add(Me.c8)
        Me.BoxFilter.Controls.Add(Me.c9)
        Me.BoxFilter.Controls.Add(Me.c10)
        Me.BoxFilter.Controls.Add(Me.c11)
        Me.BoxFilter.Controls.Add(Me.c12)
        Me.BoxFilter.Controls.Add(Me.c13)
        Me.BoxFilter.Controls.Add(Me.c14)
        Me.BoxFilter.Controls.Add(Me.c15)
        Me.BoxFilter.Controls.Add(Me.c16)
        Me.BoxFilter.Controls.Add(Me.c17)
        Me.BoxFilter.Controls.Add(Me.c18)
        Me.BoxFilter.Controls.Add(Me.c19)
        Me.BoxFilter.Controls.Add(Me.c20)
        Me.BoxFilter.Controls.Add(Me.c21)
        Me.BoxFilter.Controls.Add(Me.c22)
        Me.BoxFilter.Controls.Add(Me.c23)
        Me.BoxFilter.Controls.Add(Me.Label4)
        Me.BoxFilter.Controls.Add(Me.Label3)
        Me.BoxFilter.Controls.Add(Me.Label2)
        Me.BoxFilter.Location = New System.Drawing.Point(23, 37)
        Me.BoxFilter.Name = "BoxFilter"
        Me.BoxFilter.Size = New System.Drawing.Size(479, 202)
        Me.BoxFilter.TabIndex = 48
        Me.BoxFilter.TabStop = False
        Me.BoxFilter.Text = "过滤条件"
        '
        'c0
        '
        Me.c0.FormattingEnabled = True
        Me.c0.Location = New System.Drawing.Point(71, 42)
        Me.c0.Name = "c0"
        Me.c0.Size = New System.Drawing.Size(120, 20)
        Me.c0.TabIndex = 0
        '
        'c2
        '
        Me.c2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.c2.Enabled = False
        Me.c2.FormattingEnabled = True
        Me.c2.Items.AddRange(New Object() {"等于", "大于", "小于", "大于等于", "小于等于", "不等于", "包含"})
        Me.c2.Location = New System.Drawing.Point(205, 42)
        Me.c2.Name = "c2"
        Me.c2.Size = New System.Drawing.Size(92, 20)
        Me.c2.TabIndex = 1
        '
        'c3
        '
        Me.c3.Enabled = False
        Me.c3.FormattingEnabled = True
        Me.c3.Location = New System.Drawing.Point(311, 42)
        Me.c3.Name = "c3"
        Me.c3.Size = New System.Drawing.Size(162, 20)
        Me.c3.Sorted = True
        Me.c3.TabIndex = 2
        '
        'c4
        '
        Me.c4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.c4.Enabled = False
        Me.c4.FormattingEnabled = True
        Me.c4.Items.AddRange(New Object() {"且", "或"})
        Me.c4.Location = New System.Drawing.Point(12, 68)
        Me.c4.Name = "c4"
        Me.c4.Size = New System.Drawing.Size(45, 20)
        Me.c4.TabIndex = 3
        '
        'c5
        '
        Me.c5.Enabled = False
        Me.c5.FormattingEnabled = True
        Me.c5.Location = New System.Drawing.Point(71, 68)
        Me.c5.Name = "c5"
        Me.c5.Size = New System.Drawing.Size(120, 20)
        Me.c5.TabIndex = 4
        '
        'c6
        '
        Me.c6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.c6.Enabled = False
        Me.c6.FormattingEnabled = True
        Me.c6.Items.AddRange(New Object() {"等于", "大于", "小于", "大于等于", "小于等于", "不等于", "包含"})
        Me.c6.Location = New System.Drawing.Point(205, 68)
        Me.c6.Name = "c6"
        Me.c6.Size = New System.Drawing.Size(92, 20)
        Me.c6.TabIndex = 5
        '
        'c7
        '
        Me.c7.Enabled = False
        Me.c7.FormattingEnabled = True
        Me.c7.Location = New System.Drawing.Point(311, 68)
        Me.c7.Name = "c7"
        Me.c7.Size = New System.Drawing.Size(162, 20)
        Me.c7.Sorted = True
        Me.c7.TabIndex = 6
        '
        'c8
        '
        Me.c8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.c8.Enabled = False
        Me.c8.FormattingEnabled = True
        Me.c8.Items.AddRange(New Object() {"且", "或"})
        Me.c8.Location = New System.Drawing.Point(12, 94)
        Me.c8.Name = "c8"
        Me.c8.Size = New System.Drawing.Size(45, 20)
        Me.c8.TabIndex = 7
        '
        'c9
        '
        Me.c9.Enabled = False
        Me.c9.FormattingEnabled = True
        Me.c9.Location = New System.Drawing.Point(71, 94)
        Me.c9.Name = "c9"
        Me.c9.Size = New System.Drawing.Size(120, 20)
        Me.c9.TabIndex = 8
        '
        'c10
        '
        Me.c10.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.c10.Enabled = False
        Me.c10.FormattingEnabled = True
        Me.c10.Items.AddRange(New Object() {"等于", "大于", "小于", "大于等于", "小于等于", "不等于", "包含"})
        Me.c10.Location = New System.Drawing.Point(205, 94)
        Me.c10.Name = "c10"
        Me.c10.Size = New System.Drawing.Size(92, 20)
        Me.c10.TabIndex = 9
        '
        'c11
        '
        Me.c11.Enabled = False
        Me.c11.FormattingEnabled = True
        Me.c11.Location = New System.Drawing.Point(311, 94)
        Me.c11.Name = "c11"
        Me.c11.Size = New System.Drawing.Size(162, 20)
        Me.c11.Sorted = True
        Me.c11.TabIndex = 10
        '
        'c12
        '
        Me.c12.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.c12.Enabled = False
        Me.c12.FormattingEnabled = True
        Me.c12.Items.AddRange(New Object() {"且", "或"})
        Me.c12.Location = New System.Drawing.Point(12, 120)
        Me.c12.Name = "c12"
        Me.c12.Size = New System.Drawing.Size(45, 20)
        Me.c12.TabIndex = 11
        '
        'c13
        '
        Me.c13.Enabled = False
        Me.c13.FormattingEnabled = True
        Me.c13.Location = New System.Drawing.Point(71, 120)
        Me.c13.Name = "c13"
        Me.c13.Size = New System.Drawing.Size(120, 20)
        Me.c13.TabIndex = 12
        '
        'c14
        '
        Me.c14.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.c14.Enabled = False
        Me.c14.FormattingEnabled = True
        Me.c14.Items.AddRange(New Object() {"等于", "大于", "小于", "大于等于", "小于等于", "不等于", "包含"})
        Me.c14.Location = New System.Drawing.Point(205, 120)
        Me.c14.Name = "c14"
        Me.c14.Size = New System.Drawing.Size(92, 20)
        Me.c14.TabIndex = 13
        '
        'c15
        '
        Me.c15.Enabled = False
        Me.c15.FormattingEnabled = True
        Me.c15.Location = New System.Drawing.Point(311, 120)
        Me.c15.Name = "c15"
        Me.c15.Size = New System.Drawing.Size(162, 20)
        Me.c15.Sorted = True
        Me.c15.TabIndex = 14
        '
        'c16
        '
        Me.c16.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.c16.Enabled = False
        Me.c16.FormattingEnabled = True
        Me.c16.Items.AddRange(New Object() {"且", "或"})
        Me.c16.Location = New System.Drawing.Point(12, 146)
        Me.c16.Name = "c16"
        Me.c16.Size = New System.Drawing.Size(45, 20)
        Me.c16.TabIndex = 15
        '
        'c17
        '
        Me.c17.Enabled = False
        Me.c17.FormattingEnabled = True
        Me.c17.Location = New System.Drawing.Point(71, 146)
        Me.c17.Name = "c17"
        Me.c17.Size = New System.Drawing.Size(120, 20)
        Me.c17.TabIndex = 16
        '
        'c18
        '
        Me.c18.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.c18.Enabled = False
        Me.c18.FormattingEnabled = True
        Me.c18.Items.AddRange(New Object() {"等于", "大于", "小于", "大于等于", "小于等于", "不等于", "包含"})
        Me.c18.Location = New System.Drawing.Point(205, 146)
        Me.c18.Name = "c18"
        Me.c18.Size = New System.Drawing.Size(92, 20)
        Me.c18.TabIndex = 17
        '
        'c19
        '
        Me.c19.Enabled = False
        Me.c19.FormattingEnabled = True
        Me.c19.Location = New System.Drawing.Point(311, 146)
        Me.c19.Name = "c19"
        Me.c19.Size = New System.Drawing.Size(162, 20)
        Me.c19.Sorted = True
        Me.c19.TabIndex = 18
        '
        'c20
        '
        Me.c20.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.c20.Enabled = False
        Me.c20.FormattingEnabled = True
        Me.c20.Items.AddRange(New Object() {"且", "或"})
        Me.c20.Location = New System.Drawing.Point(12, 172)
        Me.c20.Name = "c20"
        Me.c20.Size = New System.Drawing.Size(45, 20)
        Me.c20.TabIndex = 19
        '
        'c21
        '
        Me.c21.Enabled = False
        Me.c21.FormattingEnabled = True
        Me.c21.Location = New System.Drawing.Point(71, 172)
        Me.c21.Name = "c21"
        Me.c21.Size = New System.Drawing.Size(120, 20)
        Me.c21.TabIndex = 20
        '
        'c22
        '
        Me.c22.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.c22.Enabled = False
        Me.c22.FormattingEnabled = True
        Me.c22.Items.AddRange(New Object() {"等于", "大于", "小于", "大于等于", "小于等于", "不等于", "包含"})
        Me.c22.Location = New System.Drawing.Point(205, 172)
        Me.c22.Name = "c22"
        Me.c22.Size = New System.Drawing.Size(92, 20)
        Me.c22.TabIndex = 21
        '
        'c23
        '
        Me.c23.Enabled = False
        Me.c23.FormattingEnabled = True
        Me.c23.Location = New System.Drawing.Point(311, 172)
        Me.c23.Name = "c23"
        Me.c23.Size = New System.Drawing.Size(162, 20)
        Me.c23.Sorted = True
        Me.c23.TabIndex = 22
        '
        'Frm过滤
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(530, 297)
        Me.Controls.Add(Me.BtnDel)
        Me.Controls.Add(Me.BtnSave)
        Me.Controls.Add(Me.BoxFilter)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.BtnOK)
        Me.Controls.Add(Me.BtnAllClear)
        Me.Controls.Add(Me.Planname)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm过滤"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "过滤"
        Me.BoxFilter.ResumeLayout(False)
        Me.BoxFilter.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BtnCancel As C1.Win.C1Input.C1Button
    Friend WithEvents BtnOK As C1.Win.C1Input.C1Button
    Friend WithEvents BtnAllClear As C1.Win.C1Input.C1Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Planname As System.Windows.Forms.ComboBox
    Friend WithEvents BtnDel As C1.Win.C1Input.C1Button
    Friend WithEvents BtnSave As C1.Win.C1Input.C1Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents BoxFilter As System.Windows.Forms.GroupBox
    Friend WithEvents c4 As System.Windows.Forms.ComboBox
    Friend WithEvents c8 As System.Windows.Forms.ComboBox
    Friend WithEvents c12 As System.Windows.Forms.ComboBox
    Friend WithEvents c16 As System.Windows.Forms.ComboBox
    Friend WithEvents c20 As System.Windows.Forms.ComboBox
    Friend WithEvents c3 As System.Windows.Forms.ComboBox
    Friend WithEvents c7 As System.Windows.Forms.ComboBox
    Friend WithEvents c11 As System.Windows.Forms.ComboBox
    Friend WithEvents c15 As System.Windows.Forms.ComboBox
    Friend WithEvents c19 As System.Windows.Forms.ComboBox
    Friend WithEvents c23 As System.Windows.Forms.ComboBox
    Friend WithEvents c2 As System.Windows.Forms.ComboBox
    Friend WithEvents c6 As System.Windows.Forms.ComboBox
    Friend WithEvents c10 As System.Windows.Forms.ComboBox
    Friend WithEvents c14 As System.Windows.Forms.ComboBox
    Friend WithEvents c18 As System.Windows.Forms.ComboBox
    Friend WithEvents c22 As System.Windows.Forms.ComboBox
    Friend WithEvents c13 As System.Windows.Forms.ComboBox
    Friend WithEvents c17 As System.Windows.Forms.ComboBox
    Friend WithEvents c21 As System.Windows.Forms.ComboBox
    Friend WithEvents c5 As System.Windows.Forms.ComboBox
    Friend WithEvents c9 As System.Windows.Forms.ComboBox
    Friend WithEvents c0 As System.Windows.Forms.ComboBox
End Class
