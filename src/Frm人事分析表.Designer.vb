<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm人事分析表
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.分析项目 = New System.Windows.Forms.ComboBox
        Me.刷新 = New C1.Win.C1Input.C1Button
        Me.图表 = New C1.Win.C1Input.C1Button
        Me.关闭 = New C1.Win.C1Input.C1Button
        Me.C1FlexGrid1 = New C1.Win.C1FlexGrid.C1FlexGrid
        CType(Me.C1FlexGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.分析项目)
        Me.Panel1.Controls.Add(Me.刷新)
        Me.Panel1.Controls.Add(Me.图表)
        Me.Panel1.Controls.Add(Me.关闭)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(640, 36)
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "分析项目："
        '
        '分析项目
        '
        Me.分析项目.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.分析项目.Location = New System.Drawing.Point(80, 8)
        Me.分析项目.Name = "分析项目"
        Me.分析项目.Size = New System.Drawing.Size(120, 20)
        '
        '刷新
        '
        Me.刷新.Location = New System.Drawing.Point(216, 6)
        Me.刷新.Name = "刷新"
        Me.刷新.Size = New System.Drawing.Size(70, 24)
        Me.刷新.Text = "刷新"
        '
        '图表
        '
        Me.图表.Location = New System.Drawing.Point(296, 6)
        Me.图表.Name = "图表"
        Me.图表.Size = New System.Drawing.Size(70, 24)
        Me.图表.Text = "图表"
        '
        '关闭
        '
        Me.关闭.Location = New System.Drawing.Point(376, 6)
        Me.关闭.Name = "关闭"
        Me.关闭.Size = New System.Drawing.Size(70, 24)
        Me.关闭.Text = "关闭"
        '
        'C1FlexGrid1
        '
        Me.C1FlexGrid1.AllowEditing = False
        Me.C1FlexGrid1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C1FlexGrid1.Name = "C1FlexGrid1"
        '
        'Frm人事分析表
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(640, 400)
        Me.Controls.Add(Me.C1FlexGrid1)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "Frm人事分析表"
        Me.Text = "人员结构分析"
        CType(Me.C1FlexGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents 分析项目 As System.Windows.Forms.ComboBox
    Friend WithEvents 刷新 As C1.Win.C1Input.C1Button
    Friend WithEvents 图表 As C1.Win.C1Input.C1Button
    Friend WithEvents 关闭 As C1.Win.C1Input.C1Button
    Friend WithEvents C1FlexGrid1 As C1.Win.C1FlexGrid.C1FlexGrid
End Class
