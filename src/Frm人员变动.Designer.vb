<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm人员变动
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
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm人员变动))
    Me.变动后岗位 = New System.Windows.Forms.ComboBox
    Me.Label5 = New System.Windows.Forms.Label
    Me.Label3 = New System.Windows.Forms.Label
    Me.变动后工资等级 = New System.Windows.Forms.ComboBox
    Me.Label4 = New System.Windows.Forms.Label
    Me.部门变动 = New System.Windows.Forms.CheckBox
    Me.岗位变动 = New System.Windows.Forms.CheckBox
    Me.工资等级变动 = New System.Windows.Forms.CheckBox
    Me.变动说明 = New System.Windows.Forms.TextBox
    Me.Label8 = New System.Windows.Forms.Label
    Me.变动日期 = New System.Windows.Forms.DateTimePicker
    Me.经办人 = New C1.Win.C1Input.C1DropDownControl
    Me.Label6 = New System.Windows.Forms.Label
    Me.Label7 = New System.Windows.Forms.Label
    Me.BtnCancel = New C1.Win.C1Input.C1Button
    Me.BtnOK = New C1.Win.C1Input.C1Button
    Me.BtnDel = New C1.Win.C1Input.C1Button
    Me.BtnAdd = New C1.Win.C1Input.C1Button
    Me.变动后部门 = New C1.Win.C1Input.C1DropDownControl
    Me.C1FlexGrid1 = New C1.Win.C1FlexGrid.C1FlexGrid
    Me.Panel1 = New System.Windows.Forms.Panel
    CType(Me.经办人, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.变动后部门, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.C1FlexGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.Panel1.SuspendLayout()
    Me.SuspendLayout()
    '
    '变动后岗位
    '
    Me.变动后岗位.Enabled = False
    Me.变动后岗位.FormattingEnabled = True
    Me.变动后岗位.Items.AddRange(New Object() {"计划", "执行", "撤消"})
    Me.变动后岗位.Location = New System.Drawing.Point(322, 198)
    Me.变动后岗位.Name = "变动后岗位"
    Me.变动后岗位.Size = New System.Drawing.Size(155, 20)
    Me.变动后岗位.TabIndex = 132
    '
    'Label5
    '
    Me.Label5.AutoSize = True
    Me.Label5.Location = New System.Drawing.Point(250, 202)
    Me.Label5.Name = "Label5"
    Me.Label5.Size = New System.Drawing.Size(71, 12)
    Me.Label5.TabIndex = 131
    Me.Label5.Text = "变动后岗位:"
    '
    'Label3
    '
    Me.Label3.AutoSize = True
    Me.Label3.Location = New System.Drawing.Point(250, 176)
    Me.Label3.Name = "Label3"
    Me.Label3.Size = New System.Drawing.Size(71, 12)
    Me.Label3.TabIndex = 129
    Me.Label3.Text = "变动后部门:"
    '
    '变动后工资等级
    '
    Me.变动后工资等级.Enabled = False
    Me.变动后工资等级.FormattingEnabled = True
    Me.变动后工资等级.Items.AddRange(New Object() {"计划", "执行", "撤消"})
    Me.变动后工资等级.Location = New System.Drawing.Point(322, 224)
    Me.变动后工资等级.Name = "变动后工资等级"
    Me.变动后工资等级.Size = New System.Drawing.Size(155, 20)
    Me.变动后工资等级.TabIndex = 134
    '
    'Label4
    '
    Me.Label4.AutoSize = True
    Me.Label4.Location = New System.Drawing.Point(226, 228)
    Me.Label4.Name = "Label4"
    Me.Label4.Size = New System.Drawing.Size(95, 12)
    Me.Label4.TabIndex = 133
    Me.Label4.Text = "变动后工资等级:"
    '
    '部门变动
    '
    Me.部门变动.AutoSize = True
    Me.部门变动.Location = New System.Drawing.Point(12, 174)
    Me.部门变动.Name = "部门变动"
    Me.部门变动.Size = New System.Drawing.Size(72, 16)
    Me.部门变动.TabIndex = 135
    Me.部门变动.Text = "部门变动"
    Me.部门变动.UseVisualStyleBackColor = True
    '
    '岗位变动
    '
    Me.岗位变动.AutoSize = True
    Me.岗位变动.Location = New System.Drawing.Point(12, 200)
    Me.岗位变动.Name = "岗位变动"
    Me.岗位变动.Size = New System.Drawing.Size(72, 16)
    Me.岗位变动.TabIndex = 136
    Me.岗位变动.Text = "岗位变动"
    Me.岗位变动.UseVisualStyleBackColor = True
    '
    '工资等级变动
    '
    Me.工资等级变动.AutoSize = True
    Me.工资等级变动.Location = New System.Drawing.Point(12, 226)
    Me.工资等级变动.Name = "工资等级变动"
    Me.工资等级变动.Size = New System.Drawing.Size(96, 16)
    Me.工资等级变动.TabIndex = 137
    Me.工资等级变动.Text = "工资等级变动"
    Me.工资等级变动.UseVisualStyleBackColor = True
    '
    '变动说明
    '
    Me.变动说明.Location = New System.Drawing.Point(70, 277)
    Me.变动说明.Multiline = True
    Me.变动说明.Name = "变动说明"
    Me.变动说明.Size = New System.Drawing.Size(407, 51)
    Me.变动说明.TabIndex = 151
    '
    'Label8
    '
    Me.Label8.AutoSize = True
    Me.Label8.Location = New System.Drawing.Point(10, 296)
    Me.Label8.Name = "Label8"
    Me.Label8.Size = New System.Drawing.Size(59, 12)
    Me.Label8.TabIndex = 150
    Me.Label8.Text = "变动说明:"
    '
    '变动日期
    '
    Me.变动日期.Checked = False
    Me.变动日期.Location = New System.Drawing.Point(322, 250)
    Me.变动日期.Name = "变动日期"
    Me.变动日期.ShowUpDown = True
    Me.变动日期.Size = New System.Drawing.Size(155, 21)
    Me.变动日期.TabIndex = 149
    '
    '经办人
    '
    Me.经办人.Location = New System.Drawing.Point(70, 250)
    Me.经办人.Name = "经办人"
    Me.经办人.Size = New System.Drawing.Size(155, 21)
    Me.经办人.TabIndex = 148
    Me.经办人.Tag = Nothing
    Me.经办人.VisibleButtons = C1.Win.C1Input.DropDownControlButtonFlags.Modal
    Me.经办人.VisualStyle = C1.Win.C1Input.VisualStyle.System
    '
    'Label6
    '
    Me.Label6.AutoSize = True
    Me.Label6.Location = New System.Drawing.Point(262, 254)
    Me.Label6.Name = "Label6"
    Me.Label6.Size = New System.Drawing.Size(59, 12)
    Me.Label6.TabIndex = 147
    Me.Label6.Text = "变动日期:"
    '
    'Label7
    '
    Me.Label7.AutoSize = True
    Me.Label7.Location = New System.Drawing.Point(10, 254)
    Me.Label7.Name = "Label7"
    Me.Label7.Size = New System.Drawing.Size(59, 12)
    Me.Label7.TabIndex = 146
    Me.Label7.Text = "经 办 人:"
    '
    'BtnCancel
    '
    Me.BtnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
    Me.BtnCancel.Location = New System.Drawing.Point(380, 345)
    Me.BtnCancel.Name = "BtnCancel"
    Me.BtnCancel.Size = New System.Drawing.Size(75, 23)
    Me.BtnCancel.TabIndex = 153
    Me.BtnCancel.Text = "取消"
    Me.BtnCancel.UseVisualStyleBackColor = True
    Me.BtnCancel.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
    '
    'BtnOK
    '
    Me.BtnOK.Location = New System.Drawing.Point(265, 345)
    Me.BtnOK.Name = "BtnOK"
    Me.BtnOK.Size = New System.Drawing.Size(75, 23)
    Me.BtnOK.TabIndex = 152
    Me.BtnOK.Text = "确定"
    Me.BtnOK.UseVisualStyleBackColor = True
    Me.BtnOK.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
    '
    'BtnDel
    '
    Me.BtnDel.Location = New System.Drawing.Point(150, 345)
    Me.BtnDel.Name = "BtnDel"
    Me.BtnDel.Size = New System.Drawing.Size(75, 23)
    Me.BtnDel.TabIndex = 156
    Me.BtnDel.Text = "删除人员"
    Me.BtnDel.UseVisualStyleBackColor = True
    Me.BtnDel.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
    '
    'BtnAdd
    '
    Me.BtnAdd.Location = New System.Drawing.Point(35, 345)
    Me.BtnAdd.Name = "BtnAdd"
    Me.BtnAdd.Size = New System.Drawing.Size(75, 23)
    Me.BtnAdd.TabIndex = 155
    Me.BtnAdd.Text = "增加人员"
    Me.BtnAdd.UseVisualStyleBackColor = True
    Me.BtnAdd.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
    '
    '变动后部门
    '
    Me.变动后部门.Enabled = False
    Me.变动后部门.Location = New System.Drawing.Point(322, 172)
    Me.变动后部门.Name = "变动后部门"
    Me.变动后部门.Size = New System.Drawing.Size(155, 21)
    Me.变动后部门.TabIndex = 157
    Me.变动后部门.Tag = Nothing
    Me.变动后部门.VisibleButtons = C1.Win.C1Input.DropDownControlButtonFlags.DropDown
    Me.变动后部门.VisualStyle = C1.Win.C1Input.VisualStyle.System
    '
    'C1FlexGrid1
    '
    Me.C1FlexGrid1.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
    Me.C1FlexGrid1.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
    Me.C1FlexGrid1.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(244, Byte), Integer))
    Me.C1FlexGrid1.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.FixedSingle
    Me.C1FlexGrid1.ColumnInfo = resources.GetString("C1FlexGrid1.ColumnInfo")
    Me.C1FlexGrid1.Dock = System.Windows.Forms.DockStyle.Fill
    Me.C1FlexGrid1.ExtendLastCol = True
    Me.C1FlexGrid1.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
    Me.C1FlexGrid1.Location = New System.Drawing.Point(0, 0)
    Me.C1FlexGrid1.Name = "C1FlexGrid1"
    Me.C1FlexGrid1.Rows.Count = 1
    Me.C1FlexGrid1.Rows.DefaultSize = 18
    Me.C1FlexGrid1.Rows.MaxSize = 20
    Me.C1FlexGrid1.Rows.MinSize = 20
    Me.C1FlexGrid1.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
    Me.C1FlexGrid1.ShowSort = False
    Me.C1FlexGrid1.ShowThemedHeaders = C1.Win.C1FlexGrid.ShowThemedHeadersEnum.Rows
    Me.C1FlexGrid1.Size = New System.Drawing.Size(465, 143)
    Me.C1FlexGrid1.StyleInfo = resources.GetString("C1FlexGrid1.StyleInfo")
    Me.C1FlexGrid1.TabIndex = 158
    '
    'Panel1
    '
    Me.Panel1.Controls.Add(Me.C1FlexGrid1)
    Me.Panel1.Location = New System.Drawing.Point(12, 12)
    Me.Panel1.Name = "Panel1"
    Me.Panel1.Size = New System.Drawing.Size(465, 143)
    Me.Panel1.TabIndex = 159
    '
    'Frm人员变动
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
    Me.ClientSize = New System.Drawing.Size(491, 384)
    Me.Controls.Add(Me.Panel1)
    Me.Controls.Add(Me.变动后部门)
    Me.Controls.Add(Me.BtnDel)
    Me.Controls.Add(Me.BtnAdd)
    Me.Controls.Add(Me.BtnCancel)
    Me.Controls.Add(Me.BtnOK)
    Me.Controls.Add(Me.变动说明)
    Me.Controls.Add(Me.Label8)
    Me.Controls.Add(Me.变动日期)
    Me.Controls.Add(Me.经办人)
    Me.Controls.Add(Me.Label6)
    Me.Controls.Add(Me.Label7)
    Me.Controls.Add(Me.工资等级变动)
    Me.Controls.Add(Me.岗位变动)
    Me.Controls.Add(Me.部门变动)
    Me.Controls.Add(Me.变动后工资等级)
    Me.Controls.Add(Me.Label4)
    Me.Controls.Add(Me.变动后岗位)
    Me.Controls.Add(Me.Label5)
    Me.Controls.Add(Me.Label3)
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "Frm人员变动"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "人员变动"
    CType(Me.经办人, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.变动后部门, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.C1FlexGrid1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.Panel1.ResumeLayout(False)
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Friend WithEvents 变动后岗位 As System.Windows.Forms.ComboBox
  Friend WithEvents Label5 As System.Windows.Forms.Label
  Friend WithEvents Label3 As System.Windows.Forms.Label
  Friend WithEvents 变动后工资等级 As System.Windows.Forms.ComboBox
  Friend WithEvents Label4 As System.Windows.Forms.Label
  Friend WithEvents 部门变动 As System.Windows.Forms.CheckBox
  Friend WithEvents 岗位变动 As System.Windows.Forms.CheckBox
  Friend WithEvents 工资等级变动 As System.Windows.Forms.CheckBox
  Friend WithEvents 变动说明 As System.Windows.Forms.TextBox
  Friend WithEvents Label8 As System.Windows.Forms.Label
  Friend WithEvents 变动日期 As System.Windows.Forms.DateTimePicker
  Friend WithEvents 经办人 As C1.Win.C1Input.C1DropDownControl
  Friend WithEvents Label6 As System.Windows.Forms.Label
  Friend WithEvents Label7 As System.Windows.Forms.Label
  Friend WithEvents BtnCancel As C1.Win.C1Input.C1Button
  Friend WithEvents BtnOK As C1.Win.C1Input.C1Button
  Friend WithEvents BtnDel As C1.Win.C1Input.C1Button
  Friend WithEvents BtnAdd As C1.Win.C1Input.C1Button
  Friend WithEvents 变动后部门 As C1.Win.C1Input.C1DropDownControl
  Friend WithEvents C1FlexGrid1 As C1.Win.C1FlexGrid.C1FlexGrid
  Friend WithEvents Panel1 As System.Windows.Forms.Panel
End Class
