<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm用户管理_子项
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm用户管理_子项))
        Me.lblusername = New System.Windows.Forms.Label()
        Me.lblnewpsw = New System.Windows.Forms.Label()
        Me.lblconfirmpsw = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Txtname = New System.Windows.Forms.TextBox()
        Me.Txtnewpsw = New System.Windows.Forms.TextBox()
        Me.Txtconfirmpsw = New System.Windows.Forms.TextBox()
        Me.L = New System.Windows.Forms.Label()
        Me.M = New System.Windows.Forms.Label()
        Me.H = New System.Windows.Forms.Label()
        Me.BtnCancel = New C1.Win.C1Input.C1Button()
        Me.BtnOK = New C1.Win.C1Input.C1Button()
        Me.SuspendLayout()
        '
        'lblusername
        '
        Me.lblusername.AutoSize = True
        Me.lblusername.Location = New System.Drawing.Point(40, 31)
        Me.lblusername.Name = "lblusername"
        Me.lblusername.Size = New System.Drawing.Size(65, 12)
        Me.lblusername.TabIndex = 0
        Me.lblusername.Text = "用户名称："
        Me.lblusername.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblnewpsw
        '
        Me.lblnewpsw.AutoSize = True
        Me.lblnewpsw.Location = New System.Drawing.Point(40, 71)
        Me.lblnewpsw.Name = "lblnewpsw"
        Me.lblnewpsw.Size = New System.Drawing.Size(65, 12)
        Me.lblnewpsw.TabIndex = 1
        Me.lblnewpsw.Text = "新 密 码："
        Me.lblnewpsw.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblconfirmpsw
        '
        Me.lblconfirmpsw.AutoSize = True
        Me.lblconfirmpsw.Location = New System.Drawing.Point(40, 111)
        Me.lblconfirmpsw.Name = "lblconfirmpsw"
        Me.lblconfirmpsw.Size = New System.Drawing.Size(65, 12)
        Me.lblconfirmpsw.TabIndex = 2
        Me.lblconfirmpsw.Text = "确认密码："
        Me.lblconfirmpsw.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(40, 151)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(65, 12)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "密码强度："
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Txtname
        '
        Me.Txtname.Location = New System.Drawing.Point(105, 27)
        Me.Txtname.Name = "Txtname"
        Me.Txtname.Size = New System.Drawing.Size(148, 21)
        Me.Txtname.TabIndex = 4
        '
        'Txtnewpsw
        '
        Me.Txtnewpsw.Location = New System.Drawing.Point(105, 68)
        Me.Txtnewpsw.Name = "Txtnewpsw"
        Me.Txtnewpsw.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.Txtnewpsw.Size = New System.Drawing.Size(148, 21)
        Me.Txtnewpsw.TabIndex = 5
        '
        'Txtconfirmpsw
        '
        Me.Txtconfirmpsw.Location = New System.Drawing.Point(105, 109)
        Me.Txtconfirmpsw.Name = "Txtconfirmpsw"
        Me.Txtconfirmpsw.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.Txtconfirmpsw.Size = New System.Drawing.Size(148, 21)
        Me.Txtconfirmpsw.TabIndex = 6
        '
        'L
        '
        Me.L.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.L.Location = New System.Drawing.Point(105, 150)
        Me.L.Name = "L"
        Me.L.Size = New System.Drawing.Size(50, 16)
        Me.L.TabIndex = 7
        Me.L.Text = "弱"
        Me.L.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'M
        '
        Me.M.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.M.Location = New System.Drawing.Point(154, 150)
        Me.M.Name = "M"
        Me.M.Size = New System.Drawing.Size(50, 16)
        Me.M.TabIndex = 8
        Me.M.Text = "中"
        Me.M.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'H
        '
        Me.H.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.H.Location = New System.Drawing.Point(203, 150)
        Me.H.Name = "H"
        Me.H.Size = New System.Drawing.Size(50, 16)
        Me.H.TabIndex = 9
        Me.H.Text = "强"
        Me.H.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BtnCancel
        '
        Me.BtnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCancel.Location = New System.Drawing.Point(164, 197)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(75, 23)
        Me.BtnCancel.TabIndex = 175
        Me.BtnCancel.Text = "取消"
        Me.BtnCancel.UseVisualStyleBackColor = True
        Me.BtnCancel.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BtnOK
        '
        Me.BtnOK.Location = New System.Drawing.Point(66, 197)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(75, 23)
        Me.BtnOK.TabIndex = 174
        Me.BtnOK.Text = "确定"
        Me.BtnOK.UseVisualStyleBackColor = True
        Me.BtnOK.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'Frm用户管理_子项
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(299, 235)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.BtnOK)
        Me.Controls.Add(Me.H)
        Me.Controls.Add(Me.M)
        Me.Controls.Add(Me.L)
        Me.Controls.Add(Me.Txtconfirmpsw)
        Me.Controls.Add(Me.Txtnewpsw)
        Me.Controls.Add(Me.Txtname)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lblconfirmpsw)
        Me.Controls.Add(Me.lblnewpsw)
        Me.Controls.Add(Me.lblusername)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm用户管理_子项"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmadduser"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblusername As System.Windows.Forms.Label
    Friend WithEvents lblnewpsw As System.Windows.Forms.Label
    Friend WithEvents lblconfirmpsw As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Txtname As System.Windows.Forms.TextBox
    Friend WithEvents Txtnewpsw As System.Windows.Forms.TextBox
    Friend WithEvents Txtconfirmpsw As System.Windows.Forms.TextBox
    Friend WithEvents L As System.Windows.Forms.Label
    Friend WithEvents M As System.Windows.Forms.Label
    Friend WithEvents H As System.Windows.Forms.Label
    Friend WithEvents BtnCancel As C1.Win.C1Input.C1Button
    Friend WithEvents BtnOK As C1.Win.C1Input.C1Button
End Class
