<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm合同管理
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm合同管理))
        Me.C1FlexGrid1 = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.终止日期 = New System.Windows.Forms.DateTimePicker
        Me.生效日期 = New System.Windows.Forms.DateTimePicker
        Me.签订日期 = New System.Windows.Forms.DateTimePicker
        Me.合同期限 = New System.Windows.Forms.TextBox
        Me.合同类型 = New System.Windows.Forms.ComboBox
        Me.备注 = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.BtnDel = New C1.Win.C1Input.C1Button
        Me.BtnAdd = New C1.Win.C1Input.C1Button
        Me.BtnCancel = New C1.Win.C1Input.C1Button
        Me.BtnOK = New C1.Win.C1Input.C1Button
        Me.Panel1 = New System.Windows.Forms.Panel
        CType(Me.C1FlexGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'C1FlexGrid1
        '
        Me.C1FlexGrid1.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.C1FlexGrid1.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.C1FlexGrid1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(218, Byte), Integer))
        Me.C1FlexGrid1.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.FixedSingle
        Me.C1FlexGrid1.ColumnInfo = resources.GetString("C1FlexGrid1.ColumnInfo")
        Me.C1FlexGrid1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C1FlexGrid1.ExtendLastCol = True
        Me.C1FlexGrid1.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.C1FlexGrid1.HighLight = C1.Win.C1FlexGrid.HighLightEnum.WithFocus
        Me.C1FlexGrid1.Location = New System.Drawing.Point(0, 0)
        Me.C1FlexGrid1.Name = "C1FlexGrid1"
        Me.C1FlexGrid1.Rows.Count = 1
        Me.C1FlexGrid1.Rows.DefaultSize = 18
        Me.C1FlexGrid1.Rows.MaxSize = 20
        Me.C1FlexGrid1.Rows.MinSize = 20
        Me.C1FlexGrid1.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell
        Me.C1FlexGrid1.ShowSort = False
        Me.C1FlexGrid1.ShowThemedHeaders = C1.Win.C1FlexGrid.ShowThemedHeadersEnum.Both
        Me.C1FlexGrid1.Size = New System.Drawing.Size(505, 157)
        Me.C1FlexGrid1.StyleInfo = resources.GetString("C1FlexGrid1.StyleInfo")
        Me.C1FlexGrid1.TabIndex = 159
        Me.C1FlexGrid1.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 192)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(59, 12)
        Me.Label5.TabIndex = 160
        Me.Label5.Text = "合同类型:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(354, 192)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(59, 12)
        Me.Label1.TabIndex = 161
        Me.Label1.Text = "合同期限:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 233)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(59, 12)
        Me.Label2.TabIndex = 162
        Me.Label2.Text = "签订日期:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(183, 233)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(59, 12)
        Me.Label3.TabIndex = 163
        Me.Label3.Text = "生效日期:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(354, 233)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(59, 12)
        Me.Label4.TabIndex = 164
        Me.Label4.Text = "终止日期:"
        '
        '终止日期
        '
        Me.终止日期.Checked = False
        Me.终止日期.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.终止日期.Location = New System.Drawing.Point(419, 229)
        Me.终止日期.Name = "终止日期"
        Me.终止日期.ShowCheckBox = True
        Me.终止日期.ShowUpDown = True
        Me.终止日期.Size = New System.Drawing.Size(100, 21)
        Me.终止日期.TabIndex = 165
        '
        '生效日期
        '
        Me.生效日期.Checked = False
        Me.生效日期.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.生效日期.Location = New System.Drawing.Point(248, 229)
        Me.生效日期.Name = "生效日期"
        Me.生效日期.ShowCheckBox = True
        Me.生效日期.ShowUpDown = True
        Me.生效日期.Size = New System.Drawing.Size(100, 21)
        Me.生效日期.TabIndex = 166
        '
        '签订日期
        '
        Me.签订日期.Checked = False
        Me.签订日期.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.签订日期.Location = New System.Drawing.Point(77, 229)
        Me.签订日期.Name = "签订日期"
        Me.签订日期.ShowCheckBox = True
        Me.签订日期.ShowUpDown = True
        Me.签订日期.Size = New System.Drawing.Size(100, 21)
        Me.签订日期.TabIndex = 167
        '
        '合同期限
        '
        Me.合同期限.Location = New System.Drawing.Point(419, 189)
        Me.合同期限.Name = "合同期限"
        Me.合同期限.ReadOnly = True
        Me.合同期限.Size = New System.Drawing.Size(100, 21)
        Me.合同期限.TabIndex = 168
        '
        '合同类型
        '
        Me.合同类型.FormattingEnabled = True
        Me.合同类型.Location = New System.Drawing.Point(77, 189)
        Me.合同类型.Name = "合同类型"
        Me.合同类型.Size = New System.Drawing.Size(271, 20)
        Me.合同类型.TabIndex = 169
        '
        '备注
        '
        Me.备注.Location = New System.Drawing.Point(77, 269)
        Me.备注.Multiline = True
        Me.备注.Name = "备注"
        Me.备注.Size = New System.Drawing.Size(442, 51)
        Me.备注.TabIndex = 171
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(10, 288)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(59, 12)
        Me.Label8.TabIndex = 170
        Me.Label8.Text = "备    注:"
        '
        'BtnDel
        '
        Me.BtnDel.Location = New System.Drawing.Point(172, 345)
        Me.BtnDel.Name = "BtnDel"
        Me.BtnDel.Size = New System.Drawing.Size(75, 23)
        Me.BtnDel.TabIndex = 175
        Me.BtnDel.Text = "删除人员"
        Me.BtnDel.UseVisualStyleBackColor = True
        Me.BtnDel.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BtnAdd
        '
        Me.BtnAdd.Location = New System.Drawing.Point(57, 345)
        Me.BtnAdd.Name = "BtnAdd"
        Me.BtnAdd.Size = New System.Drawing.Size(75, 23)
        Me.BtnAdd.TabIndex = 174
        Me.BtnAdd.Text = "增加人员"
        Me.BtnAdd.UseVisualStyleBackColor = True
        Me.BtnAdd.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BtnCancel
        '
        Me.BtnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCancel.Location = New System.Drawing.Point(402, 345)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(75, 23)
        Me.BtnCancel.TabIndex = 173
        Me.BtnCancel.Text = "取消"
        Me.BtnCancel.UseVisualStyleBackColor = True
        Me.BtnCancel.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BtnOK
        '
        Me.BtnOK.Location = New System.Drawing.Point(287, 345)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(75, 23)
        Me.BtnOK.TabIndex = 172
        Me.BtnOK.Text = "确定"
        Me.BtnOK.UseVisualStyleBackColor = True
        Me.BtnOK.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.C1FlexGrid1)
        Me.Panel1.Location = New System.Drawing.Point(14, 12)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(505, 157)
        Me.Panel1.TabIndex = 176
        '
        'Frm合同管理
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(534, 391)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.BtnDel)
        Me.Controls.Add(Me.BtnAdd)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.BtnOK)
        Me.Controls.Add(Me.备注)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.合同类型)
        Me.Controls.Add(Me.合同期限)
        Me.Controls.Add(Me.签订日期)
        Me.Controls.Add(Me.生效日期)
        Me.Controls.Add(Me.终止日期)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label5)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm合同管理"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "合同管理"
        CType(Me.C1FlexGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents C1FlexGrid1 As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents 终止日期 As System.Windows.Forms.DateTimePicker
    Friend WithEvents 生效日期 As System.Windows.Forms.DateTimePicker
    Friend WithEvents 签订日期 As System.Windows.Forms.DateTimePicker
    Friend WithEvents 合同期限 As System.Windows.Forms.TextBox
    Friend WithEvents 合同类型 As System.Windows.Forms.ComboBox
    Friend WithEvents 备注 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents BtnDel As C1.Win.C1Input.C1Button
    Friend WithEvents BtnAdd As C1.Win.C1Input.C1Button
    Friend WithEvents BtnCancel As C1.Win.C1Input.C1Button
    Friend WithEvents BtnOK As C1.Win.C1Input.C1Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
End Class
