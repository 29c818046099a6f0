<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMdi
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMdi))
        Me.C1CommandHolder1 = New C1.Win.C1Command.C1CommandHolder
        Me.退出 = New C1.Win.C1Command.C1Command
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.Msg = New System.Windows.Forms.ToolStripStatusLabel
        Me.ProgressBar1 = New System.Windows.Forms.ToolStripProgressBar
        Me.单位名称 = New System.Windows.Forms.ToolStripStatusLabel
        Me.当前期间 = New System.Windows.Forms.ToolStripStatusLabel
        Me.操作员 = New System.Windows.Forms.ToolStripStatusLabel
        Me.授权状态 = New System.Windows.Forms.ToolStripStatusLabel
        CType(Me.C1CommandHolder1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'C1CommandHolder1
        '
        Me.C1CommandHolder1.Commands.Add(Me.退出)
        Me.C1CommandHolder1.Owner = Me
        Me.C1CommandHolder1.VisualStyle = C1.Win.C1Command.VisualStyle.Office2007Blue
        '
        '退出
        '
        Me.退出.Name = "退出"
        Me.退出.Text = "退出"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.Color.Transparent
        Me.StatusStrip1.BackgroundImage = CType(resources.GetObject("StatusStrip1.BackgroundImage"), System.Drawing.Image)
        Me.StatusStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Msg, Me.ProgressBar1, Me.单位名称, Me.当前期间, Me.操作员, Me.授权状态})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 703)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1016, 22)
        Me.StatusStrip1.TabIndex = 17
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'Msg
        '
        Me.Msg.Name = "Msg"
        Me.Msg.Size = New System.Drawing.Size(511, 17)
        Me.Msg.Spring = True
        Me.Msg.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(100, 16)
        Me.ProgressBar1.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.ProgressBar1.Visible = False
        '
        '单位名称
        '
        Me.单位名称.AutoSize = False
        Me.单位名称.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.单位名称.Name = "单位名称"
        Me.单位名称.Size = New System.Drawing.Size(250, 17)
        '
        '当前期间
        '
        Me.当前期间.AutoSize = False
        Me.当前期间.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.当前期间.Name = "当前期间"
        Me.当前期间.Size = New System.Drawing.Size(80, 17)
        '
        '操作员
        '
        Me.操作员.AutoSize = False
        Me.操作员.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.操作员.Name = "操作员"
        Me.操作员.Size = New System.Drawing.Size(80, 17)
        '
        '授权状态
        '
        Me.授权状态.AutoSize = False
        Me.授权状态.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.授权状态.ForeColor = System.Drawing.Color.Red
        Me.授权状态.Name = "授权状态"
        Me.授权状态.Size = New System.Drawing.Size(80, 17)
        '
        'FrmMdi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(164, Byte), Integer), CType(CType(195, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1016, 725)
        Me.Controls.Add(Me.StatusStrip1)
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.Name = "FrmMdi"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "萨博票据通2008"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.C1CommandHolder1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents C1CommandHolder1 As C1.Win.C1Command.C1CommandHolder
    Friend WithEvents 退出 As C1.Win.C1Command.C1Command
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents Msg As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents 单位名称 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents 当前期间 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents 操作员 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents 授权状态 As System.Windows.Forms.ToolStripStatusLabel
End Class
