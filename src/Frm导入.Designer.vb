<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm导入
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
        Me.Label1 = New System.Windows.Forms.Label
        Me.文件名 = New System.Windows.Forms.TextBox
        Me.BtnOpen = New C1.Win.C1Input.C1Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.C1FlexGrid1 = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Flex = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.全部 = New System.Windows.Forms.CheckBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.起始行 = New System.Windows.Forms.NumericUpDown
        Me.Label3 = New System.Windows.Forms.Label
        Me.终止行 = New System.Windows.Forms.NumericUpDown
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.追加导入 = New System.Windows.Forms.RadioButton
        Me.覆盖导入 = New System.Windows.Forms.RadioButton
        Me.BtnOK = New C1.Win.C1Input.C1Button
        Me.BtnCancel = New C1.Win.C1Input.C1Button
        Me.GroupBox1.SuspendLayout()
        CType(Me.C1FlexGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.Flex, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.起始行, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.终止行, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(77, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "工作表文件："
        '
        '文件名
        '
        Me.文件名.Location = New System.Drawing.Point(92, 12)
        Me.文件名.Name = "文件名"
        Me.文件名.ReadOnly = True
        Me.文件名.Size = New System.Drawing.Size(440, 21)
        Me.文件名.TabIndex = 1
        '
        'BtnOpen
        '
        Me.BtnOpen.Location = New System.Drawing.Point(540, 10)
        Me.BtnOpen.Name = "BtnOpen"
        Me.BtnOpen.Size = New System.Drawing.Size(88, 23)
        Me.BtnOpen.TabIndex = 2
        Me.BtnOpen.Text = "打开..."
        Me.BtnOpen.UseVisualStyleBackColor = True
        Me.BtnOpen.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.C1FlexGrid1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 42)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(250, 290)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "列对应"
        '
        'C1FlexGrid1
        '
        Me.C1FlexGrid1.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.C1FlexGrid1.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.C1FlexGrid1.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.XpThemes
        Me.C1FlexGrid1.ColumnInfo = "2,0,0,0,0,0,Columns:0{Width:110;Name:""表格列名"";Caption:""表格列名"";AllowEditing:False;Style:""DataType:System.String;TextAlign:LeftCenter;"";StyleFixed:""TextAlign:CenterCenter;"";}" & Global.Microsoft.VisualBasic.ChrW(9) & _
            "1{Width:110;Name:""工作表列名"";Caption:""工作表列名"";Style:""DataType:System.String;TextAlign:LeftCenter;"";StyleFixed:""TextAlign:CenterCenter;"";}" & Global.Microsoft.VisualBasic.ChrW(9)
        Me.C1FlexGrid1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C1FlexGrid1.ExtendLastCol = True
        Me.C1FlexGrid1.Location = New System.Drawing.Point(3, 17)
        Me.C1FlexGrid1.Name = "C1FlexGrid1"
        Me.C1FlexGrid1.Rows.Count = 1
        Me.C1FlexGrid1.Rows.DefaultSize = 18
        Me.C1FlexGrid1.Rows.Fixed = 1
        Me.C1FlexGrid1.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell
        Me.C1FlexGrid1.ShowSort = False
        Me.C1FlexGrid1.Size = New System.Drawing.Size(244, 270)
        Me.C1FlexGrid1.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Flex)
        Me.GroupBox2.Location = New System.Drawing.Point(270, 42)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(358, 290)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "工作表内容"
        '
        'Flex
        '
        Me.Flex.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.Flex.AllowEditing = False
        Me.Flex.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.Flex.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.XpThemes
        Me.Flex.ColumnInfo = "0,0,0,0,0,0,Columns:"
        Me.Flex.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Flex.Location = New System.Drawing.Point(3, 17)
        Me.Flex.Name = "Flex"
        Me.Flex.Rows.Count = 1
        Me.Flex.Rows.DefaultSize = 18
        Me.Flex.Rows.Fixed = 1
        Me.Flex.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.Flex.ShowSort = False
        Me.Flex.Size = New System.Drawing.Size(352, 270)
        Me.Flex.TabIndex = 0
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.全部)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.起始行)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.终止行)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 338)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(310, 70)
        Me.GroupBox3.TabIndex = 5
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "导入行"
        '
        '全部
        '
        Me.全部.AutoSize = True
        Me.全部.Checked = True
        Me.全部.CheckState = System.Windows.Forms.CheckState.Checked
        Me.全部.Location = New System.Drawing.Point(12, 30)
        Me.全部.Name = "全部"
        Me.全部.Size = New System.Drawing.Size(48, 16)
        Me.全部.TabIndex = 0
        Me.全部.Text = "全部"
        Me.全部.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(70, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 12)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "起始行："
        '
        '起始行
        '
        Me.起始行.Enabled = False
        Me.起始行.Location = New System.Drawing.Point(124, 28)
        Me.起始行.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.起始行.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.起始行.Name = "起始行"
        Me.起始行.Size = New System.Drawing.Size(60, 21)
        Me.起始行.TabIndex = 2
        Me.起始行.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(190, 32)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(53, 12)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "终止行："
        '
        '终止行
        '
        Me.终止行.Enabled = False
        Me.终止行.Location = New System.Drawing.Point(244, 28)
        Me.终止行.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.终止行.Name = "终止行"
        Me.终止行.Size = New System.Drawing.Size(60, 21)
        Me.终止行.TabIndex = 4
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.追加导入)
        Me.GroupBox4.Controls.Add(Me.覆盖导入)
        Me.GroupBox4.Location = New System.Drawing.Point(330, 338)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(130, 70)
        Me.GroupBox4.TabIndex = 6
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "导入方式"
        '
        '追加导入
        '
        Me.追加导入.AutoSize = True
        Me.追加导入.Checked = True
        Me.追加导入.Location = New System.Drawing.Point(12, 20)
        Me.追加导入.Name = "追加导入"
        Me.追加导入.Size = New System.Drawing.Size(71, 16)
        Me.追加导入.TabIndex = 0
        Me.追加导入.TabStop = True
        Me.追加导入.Text = "追加导入"
        Me.追加导入.UseVisualStyleBackColor = True
        '
        '覆盖导入
        '
        Me.覆盖导入.AutoSize = True
        Me.覆盖导入.Location = New System.Drawing.Point(12, 44)
        Me.覆盖导入.Name = "覆盖导入"
        Me.覆盖导入.Size = New System.Drawing.Size(71, 16)
        Me.覆盖导入.TabIndex = 1
        Me.覆盖导入.Text = "覆盖导入"
        Me.覆盖导入.UseVisualStyleBackColor = True
        '
        'BtnOK
        '
        Me.BtnOK.Location = New System.Drawing.Point(470, 385)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(75, 23)
        Me.BtnOK.TabIndex = 7
        Me.BtnOK.Text = "确定"
        Me.BtnOK.UseVisualStyleBackColor = True
        Me.BtnOK.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BtnCancel
        '
        Me.BtnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCancel.Location = New System.Drawing.Point(553, 385)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(75, 23)
        Me.BtnCancel.TabIndex = 8
        Me.BtnCancel.Text = "取消"
        Me.BtnCancel.UseVisualStyleBackColor = True
        Me.BtnCancel.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'Frm导入
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.CancelButton = Me.BtnCancel
        Me.ClientSize = New System.Drawing.Size(640, 420)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.文件名)
        Me.Controls.Add(Me.BtnOpen)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.BtnOK)
        Me.Controls.Add(Me.BtnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm导入"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "导入"
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.C1FlexGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.Flex, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.起始行, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.终止行, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents 文件名 As System.Windows.Forms.TextBox
    Friend WithEvents BtnOpen As C1.Win.C1Input.C1Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents C1FlexGrid1 As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Flex As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents 全部 As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents 起始行 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents 终止行 As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents 追加导入 As System.Windows.Forms.RadioButton
    Friend WithEvents 覆盖导入 As System.Windows.Forms.RadioButton
    Friend WithEvents BtnOK As C1.Win.C1Input.C1Button
    Friend WithEvents BtnCancel As C1.Win.C1Input.C1Button
End Class
