<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm用户管理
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm用户管理))
        Me.TreeView1 = New System.Windows.Forms.TreeView
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.BtnAdd = New C1.Win.C1Input.C1Button
        Me.BtnModify = New C1.Win.C1Input.C1Button
        Me.BtnDel = New C1.Win.C1Input.C1Button
        Me.BtnLimit = New C1.Win.C1Input.C1Button
        Me.SuspendLayout()
        '
        'TreeView1
        '
        Me.TreeView1.HideSelection = False
        Me.TreeView1.ImageIndex = 0
        Me.TreeView1.ImageList = Me.ImageList1
        Me.TreeView1.ItemHeight = 19
        Me.TreeView1.Location = New System.Drawing.Point(12, 12)
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.SelectedImageIndex = 0
        Me.TreeView1.Size = New System.Drawing.Size(210, 210)
        Me.TreeView1.TabIndex = 4
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "(07,42).png")
        '
        'BtnAdd
        '
        Me.BtnAdd.Location = New System.Drawing.Point(244, 34)
        Me.BtnAdd.Name = "BtnAdd"
        Me.BtnAdd.Size = New System.Drawing.Size(75, 23)
        Me.BtnAdd.TabIndex = 6
        Me.BtnAdd.Text = "新增用户"
        Me.BtnAdd.UseVisualStyleBackColor = True
        Me.BtnAdd.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BtnModify
        '
        Me.BtnModify.Location = New System.Drawing.Point(244, 83)
        Me.BtnModify.Name = "BtnModify"
        Me.BtnModify.Size = New System.Drawing.Size(75, 23)
        Me.BtnModify.TabIndex = 7
        Me.BtnModify.Text = "修改用户"
        Me.BtnModify.UseVisualStyleBackColor = True
        Me.BtnModify.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BtnDel
        '
        Me.BtnDel.Location = New System.Drawing.Point(244, 132)
        Me.BtnDel.Name = "BtnDel"
        Me.BtnDel.Size = New System.Drawing.Size(75, 23)
        Me.BtnDel.TabIndex = 8
        Me.BtnDel.Text = "删除用户"
        Me.BtnDel.UseVisualStyleBackColor = True
        Me.BtnDel.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BtnLimit
        '
        Me.BtnLimit.Location = New System.Drawing.Point(244, 181)
        Me.BtnLimit.Name = "BtnLimit"
        Me.BtnLimit.Size = New System.Drawing.Size(75, 23)
        Me.BtnLimit.TabIndex = 9
        Me.BtnLimit.Text = "权限设置"
        Me.BtnLimit.UseVisualStyleBackColor = True
        Me.BtnLimit.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'Frm用户管理
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(343, 234)
        Me.Controls.Add(Me.BtnLimit)
        Me.Controls.Add(Me.BtnDel)
        Me.Controls.Add(Me.BtnModify)
        Me.Controls.Add(Me.BtnAdd)
        Me.Controls.Add(Me.TreeView1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm用户管理"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "用户管理"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TreeView1 As System.Windows.Forms.TreeView
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents BtnAdd As C1.Win.C1Input.C1Button
    Friend WithEvents BtnModify As C1.Win.C1Input.C1Button
    Friend WithEvents BtnDel As C1.Win.C1Input.C1Button
    Friend WithEvents BtnLimit As C1.Win.C1Input.C1Button
End Class
