<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm人事提醒_子项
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

    '注意:  以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm人事提醒_子项))
        Me.Label1 = New System.Windows.Forms.Label
        Me.ItemName = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.ItemFormual = New System.Windows.Forms.RichTextBox
        Me.BtnCancel = New C1.Win.C1Input.C1Button
        Me.BtnOK = New C1.Win.C1Input.C1Button
        Me.C1ContextMenu1 = New C1.Win.C1Command.C1ContextMenu
        Me.C1CommandLink2 = New C1.Win.C1Command.C1CommandLink
        Me.撤消 = New C1.Win.C1Command.C1Command
        Me.C1CommandLink1 = New C1.Win.C1Command.C1CommandLink
        Me.重复 = New C1.Win.C1Command.C1Command
        Me.C1CommandLink3 = New C1.Win.C1Command.C1CommandLink
        Me.剪切 = New C1.Win.C1Command.C1Command
        Me.C1CommandLink4 = New C1.Win.C1Command.C1CommandLink
        Me.复制 = New C1.Win.C1Command.C1Command
        Me.C1CommandLink5 = New C1.Win.C1Command.C1CommandLink
        Me.粘贴 = New C1.Win.C1Command.C1Command
        Me.C1CommandLink7 = New C1.Win.C1Command.C1CommandLink
        Me.导入 = New C1.Win.C1Command.C1Command
        Me.C1CommandLink8 = New C1.Win.C1Command.C1CommandLink
        Me.导出 = New C1.Win.C1Command.C1Command
        Me.C1CommandHolder1 = New C1.Win.C1Command.C1CommandHolder
        Me.删除 = New C1.Win.C1Command.C1Command
        CType(Me.C1CommandHolder1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(24, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(83, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "提醒项目名称:"
        '
        'ItemName
        '
        Me.ItemName.Location = New System.Drawing.Point(113, 24)
        Me.ItemName.Name = "ItemName"
        Me.ItemName.Size = New System.Drawing.Size(238, 21)
        Me.ItemName.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(24, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(83, 12)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "提醒项目公式:"
        '
        'ItemFormual
        '
        Me.C1CommandHolder1.SetC1ContextMenu(Me.ItemFormual, Me.C1ContextMenu1)
        Me.ItemFormual.Location = New System.Drawing.Point(113, 64)
        Me.ItemFormual.Name = "ItemFormual"
        Me.ItemFormual.Size = New System.Drawing.Size(238, 53)
        Me.ItemFormual.TabIndex = 3
        Me.ItemFormual.Text = ""
        '
        'BtnCancel
        '
        Me.BtnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCancel.Location = New System.Drawing.Point(276, 138)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(75, 23)
        Me.BtnCancel.TabIndex = 51
        Me.BtnCancel.Text = "取消"
        Me.BtnCancel.UseVisualStyleBackColor = True
        Me.BtnCancel.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BtnOK
        '
        Me.BtnOK.Location = New System.Drawing.Point(173, 138)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(75, 23)
        Me.BtnOK.TabIndex = 50
        Me.BtnOK.Text = "确定"
        Me.BtnOK.UseVisualStyleBackColor = True
        Me.BtnOK.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'C1ContextMenu1
        '
        Me.C1ContextMenu1.CommandLinks.AddRange(New C1.Win.C1Command.C1CommandLink() {Me.C1CommandLink2, Me.C1CommandLink1, Me.C1CommandLink3, Me.C1CommandLink4, Me.C1CommandLink5, Me.C1CommandLink7, Me.C1CommandLink8})
        Me.C1ContextMenu1.Name = "C1ContextMenu1"
        Me.C1ContextMenu1.VisualStyle = C1.Win.C1Command.VisualStyle.Office2007Blue
        Me.C1ContextMenu1.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Blue
        '
        'C1CommandLink2
        '
        Me.C1CommandLink2.Command = Me.撤消
        '
        '撤消
        '
        Me.撤消.Image = CType(resources.GetObject("撤消.Image"), System.Drawing.Image)
        Me.撤消.Name = "撤消"
        Me.撤消.Text = "撤消"
        '
        'C1CommandLink1
        '
        Me.C1CommandLink1.Command = Me.重复
        Me.C1CommandLink1.SortOrder = 1
        '
        '重复
        '
        Me.重复.Name = "重复"
        Me.重复.Text = "重复"
        '
        'C1CommandLink3
        '
        Me.C1CommandLink3.Command = Me.剪切
        Me.C1CommandLink3.Delimiter = True
        Me.C1CommandLink3.SortOrder = 2
        '
        '剪切
        '
        Me.剪切.Image = CType(resources.GetObject("剪切.Image"), System.Drawing.Image)
        Me.剪切.Name = "剪切"
        Me.剪切.Text = "剪切"
        '
        'C1CommandLink4
        '
        Me.C1CommandLink4.Command = Me.复制
        Me.C1CommandLink4.SortOrder = 3
        '
        '复制
        '
        Me.复制.Image = CType(resources.GetObject("复制.Image"), System.Drawing.Image)
        Me.复制.Name = "复制"
        Me.复制.Text = "复制"
        '
        'C1CommandLink5
        '
        Me.C1CommandLink5.Command = Me.粘贴
        Me.C1CommandLink5.SortOrder = 4
        '
        '粘贴
        '
        Me.粘贴.Image = CType(resources.GetObject("粘贴.Image"), System.Drawing.Image)
        Me.粘贴.Name = "粘贴"
        Me.粘贴.Text = "粘贴"
        '
        'C1CommandLink7
        '
        Me.C1CommandLink7.Command = Me.导入
        Me.C1CommandLink7.Delimiter = True
        Me.C1CommandLink7.SortOrder = 5
        '
        '导入
        '
        Me.导入.Name = "导入"
        Me.导入.Text = "导入"
        '
        'C1CommandLink8
        '
        Me.C1CommandLink8.Command = Me.导出
        Me.C1CommandLink8.SortOrder = 6
        '
        '导出
        '
        Me.导出.Name = "导出"
        Me.导出.Text = "导出"
        '
        'C1CommandHolder1
        '
        Me.C1CommandHolder1.Commands.Add(Me.C1ContextMenu1)
        Me.C1CommandHolder1.Commands.Add(Me.撤消)
        Me.C1CommandHolder1.Commands.Add(Me.重复)
        Me.C1CommandHolder1.Commands.Add(Me.剪切)
        Me.C1CommandHolder1.Commands.Add(Me.复制)
        Me.C1CommandHolder1.Commands.Add(Me.粘贴)
        Me.C1CommandHolder1.Commands.Add(Me.导入)
        Me.C1CommandHolder1.Commands.Add(Me.导出)
        Me.C1CommandHolder1.Commands.Add(Me.删除)
        Me.C1CommandHolder1.Owner = Me
        '
        '删除
        '
        Me.删除.Image = CType(resources.GetObject("删除.Image"), System.Drawing.Image)
        Me.删除.Name = "删除"
        Me.删除.Text = "删除"
        '
        'Frm人事提醒_子项
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(382, 179)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.BtnOK)
        Me.Controls.Add(Me.ItemFormual)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ItemName)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm人事提醒_子项"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Frm人事提醒_子项"
        CType(Me.C1CommandHolder1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ItemFormual As System.Windows.Forms.RichTextBox
    Friend WithEvents BtnCancel As C1.Win.C1Input.C1Button
    Friend WithEvents BtnOK As C1.Win.C1Input.C1Button
    Friend WithEvents ItemName As System.Windows.Forms.TextBox
    Friend WithEvents C1ContextMenu1 As C1.Win.C1Command.C1ContextMenu
    Friend WithEvents C1CommandLink2 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents 撤消 As C1.Win.C1Command.C1Command
    Friend WithEvents C1CommandLink1 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents 重复 As C1.Win.C1Command.C1Command
    Friend WithEvents C1CommandLink3 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents 剪切 As C1.Win.C1Command.C1Command
    Friend WithEvents C1CommandLink4 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents 复制 As C1.Win.C1Command.C1Command
    Friend WithEvents C1CommandLink5 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents 粘贴 As C1.Win.C1Command.C1Command
    Friend WithEvents C1CommandLink7 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents 导入 As C1.Win.C1Command.C1Command
    Friend WithEvents C1CommandLink8 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents 导出 As C1.Win.C1Command.C1Command
    Friend WithEvents C1CommandHolder1 As C1.Win.C1Command.C1CommandHolder
    Friend WithEvents 删除 As C1.Win.C1Command.C1Command
End Class
