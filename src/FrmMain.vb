Imports System.IO
Imports System.Security.Cryptography
Imports YUTIANEXLib
Imports C1.C1Zip
Imports JRO

Public Class FrmMain

    ''' <summary>
    ''' Shared by BackUpAcc, CheckLimit, the restore branch of LinkLbl_Click and FrmMain_Shown; each
    ''' one replaces it with a new command on FrmLogin.SystemCon before using it.
    ''' </summary>
    Dim Cmd As OleDb.OleDbCommand
    Dim Myreader As OleDb.OleDbDataReader

    ''' <summary>
    ''' One device object from YUTIANEXLib shared by Dog (FindPort and LastError), WriteKey
    ''' (YWriteEx) and the help menu (ID), so all three work against the same port lookup.
    ''' </summary>
    Dim soft_enc_11 As New soft_enc_exClass

    ''' <summary>
    ''' Reverses Encrypt: it Base64-decodes the text, runs it through a Rijndael decryptor built
    ''' from the same two fixed ASCII byte arrays, and decodes the plaintext bytes as ASCII. Dog
    ''' uses it to read back the trial start date stored in the registry.
    ''' </summary>
    Private Function Decrypt(ByVal d As String) As String
        'Decrypt code
        Try
            Dim M As MemoryStream
            Dim DEC As ICryptoTransform
            Dim CS As CryptoStream

            Dim Key, Keyv As Byte()
            Dim RijndaelCipher As New RijndaelManaged
            ' Keyv goes into the key argument and Key into the IV argument of CreateDecryptor;
            ' Encrypt passes them in the same order, and that is what lets the two round-trip.
            Keyv = System.Text.Encoding.ASCII.GetBytes("YOUR_KEY")
            Key = System.Text.Encoding.ASCII.GetBytes("YOUR_IV")
            Dim AsciiEncoding As New System.Text.ASCIIEncoding()
            DEC = RijndaelCipher.CreateDecryptor(Keyv, Key)
            M = New MemoryStream(System.Convert.FromBase64String(d))
            CS = New CryptoStream(M, DEC, CryptoStreamMode.Read)
            ' The buffer is sized from the ciphertext length, which is never smaller than the
            ' padded plaintext, so one Read can hold the whole result; unfilled bytes stay zero.
            Dim buffer() As Byte = New Byte(System.Convert.FromBase64String(d).Length) {}
            CS.Read(buffer, 0, buffer.Length)
            Return AsciiEncoding.GetString(buffer)

        Catch ex As Exception
            ' On bad Base64 or a padding error the message is shown and the function returns
            ' Nothing to the caller.
            MsgBox(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Turns a string into Base64 ciphertext: the ASCII bytes go through a CryptoStream in write
    ''' mode over a MemoryStream, and the collected bytes are Base64-encoded. Characters outside
    ''' ASCII become '?' before encryption.
    ''' </summary>
    Private Function Encrypt(ByVal e As String) As String
        'Encrypt code
        Try


            Dim M As MemoryStream
            Dim ENC As ICryptoTransform
            Dim CS As CryptoStream
            Dim Key, Keyv, Buff As Byte()
            Dim RijndaelCipher As RijndaelManaged
            Dim AsciiEncoding As New System.Text.ASCIIEncoding()
            RijndaelCipher = New RijndaelManaged()
            Keyv = System.Text.Encoding.ASCII.GetBytes("YOUR_KEY")
            Key = System.Text.Encoding.ASCII.GetBytes("YOUR_IV")
            ENC = RijndaelCipher.CreateEncryptor(Keyv, Key)
            M = New MemoryStream()
            CS = New CryptoStream(M, ENC, CryptoStreamMode.Write)
            Dim buffer() As Byte = AsciiEncoding.GetBytes(e)
            CS.Write(buffer, 0, buffer.Length)
            ' This writes the padded last block; without it M would hold only the complete blocks
            ' and Decrypt would fail on the padding.
            CS.FlushFinalBlock()
            Buff = M.ToArray()

            Return Convert.ToBase64String(Buff)

        Catch ex As Exception
            MsgBox(ex.Message)

        End Try
    End Function


    ''' <summary>
    ''' Licence gate run when the form is shown and again after activation. If a device is found and
    ''' its key checks out, it marks the software licensed and returns. Otherwise it falls back to a
    ''' trial kept under HKCU\Software\3001: the first run stores the encrypted current date, and
    ''' later runs compare today against a fixed cutoff, then against the stored date plus 45 days,
    ''' then plus 30 days.
    ''' </summary>
    Private Sub Dog()
        Try
            ' The status label is cleared first so that a rerun after activation does not leave an
            ' old text behind.
            FrmMdi.授权状态.Text = ""

            Dim Mc As SoftKey
            Mc = New SoftKey

            ' LastError 0 after FindPort means a device answered; any other value skips the key
            ' check and goes straight to the trial logic.
            soft_enc_11.FindPort(0)
            If soft_enc_11.LastError = 0 Then
                Mc.Ini()

                ' Exit Sub here skips the trial logic entirely, so a licensed install never reads
                ' or writes the registry.
                If Mc.CheckKey = True Then
                    Me.显示产品编号.Visible = True
                    Me.激活加密狗.Visible = False
                    FrmMdi.授权状态.Text = "软件已授权"
                    Exit Sub
                Else
                    ' The device is present but the key is not valid, so the activate command
                    ' stays visible and the trial rules below still apply.
                    Me.显示产品编号.Visible = True
                    Me.激活加密狗.Visible = True
                End If
            End If
            Try

                ' A missing subkey marks the first run. Only then is the start date written, so
                ' the trial is counted from that first launch.
                If IsNothing(My.Computer.Registry.CurrentUser.OpenSubKey("Software\3001")) = True Then
                    My.Computer.Registry.CurrentUser.CreateSubKey("Software\3001")
                    ' The date is stored in the current culture's short format and read back with
                    ' CDate, so both steps depend on the same regional settings.
                    My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\3001", "#", Encrypt(Date.Today.ToShortDateString))
                Else
                    ' The right side is a string literal that VB converts to a Date for the
                    ' comparison. This cutoff is checked before the 45-day rule, so it applies
                    ' even within the trial.
                    If Date.Today > "2010-12-31" Then
                        MsgBox("此版本已过期！请登录www.hrsuite.example下载最新版本。", vbInformation)
                        ' MdiOpen is set to False before Application.Exit, so the login form can
                        ' tell that the main window is closing.
                        FrmLogin.MdiOpen = False
                        Application.Exit()
                    ElseIf Date.Today > CDate(Decrypt(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\3001", "#", "软件错误！").ToString)).AddDays(45) Then
                        MsgBox("非常感谢您的试用,软件45天试用期已过,请联系购买！" & Chr(10) & "销售专线：400-000-0000" & Chr(10) & "技术支持：020-00000000", vbInformation)
                        If MsgBox("是否现在激活加密狗？", vbYesNo + vbInformation) = MsgBoxResult.Yes Then
                            ' PerformClick runs the 激活加密狗 branch of 帮助_Click, opening the
                            ' certificate dialog before the application exits.
                            Me.激活加密狗.PerformClick()
                        End If
                        FrmLogin.MdiOpen = False
                        Application.Exit()
                    ElseIf Date.Today > CDate(Decrypt(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\3001", "#", "软件错误！").ToString)).AddDays(30) Then
                        MsgBox("软件45天试用期已近,请尽快联系购买！" & Chr(10) & "销售专线：400-000-0000" & Chr(10) & "技术支持：020-00000000", vbInformation)
                    End If
                End If
            Finally
                ' The Finally closes the registry handle on every path through the inner block,
                ' including the expiry exits.
                My.Computer.Registry.CurrentUser.Close()
            End Try
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Each time this form is activated, the MDI status bar text is reset.
    ''' </summary>
    Private Sub FrmMain_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Try
            FrmMdi.Msg.Text = "就绪"
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Routes clicks on the payroll topic bar by the link's visible text. The report entries all
    ''' share the Frm工资报表 default instance and set its caption to the link text. 产品 and 工序 both open
    ''' Frm树型项目, and its caption carries the item name.
    ''' </summary>
    Private Sub 工资菜单_LinkClick(ByVal sender As Object, ByVal e As C1.Win.C1Command.C1TopicBarClickEventArgs) Handles 工资菜单.LinkClick
        Try
            Select Case e.Link.Text
                Case "工资条", "工资发放表", "工资汇总表", "工资统计表", "工资配款表", "银行代发表", "职员台账", "职员台账汇总表"
                    If Not CheckLimit("全部权限\工资管理\工资报表") Then
                        ' This is the default instance, so a second click on another report
                        ' retitles and re-shows the form that is already open instead of creating
                        ' a new one.
                        Frm工资报表.Text = e.Link.Text
                        Frm工资报表.MdiParent = FrmMdi
                        Frm工资报表.Show()
                    End If
                Case "产品"
                    Dim frm As New Frm树型项目
                    frm.Text = "产品"
                    frm.ShowDialog()
                Case "工序"
                    Dim frm As New Frm树型项目
                    frm.Text = "工序"
                    frm.ShowDialog()
                Case "工价"
                    Dim frm As New Frm工价设置
                    frm.ShowDialog()
            End Select
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub


    ''' <summary>
    ''' All five recruitment lists open Frm基础资料 as a modal dialog. ActItem carries the clicked text,
    ''' and one permission node covers all of them.
    ''' </summary>
    Private Sub 招聘菜单_LinkClick(ByVal sender As Object, ByVal e As C1.Win.C1Command.C1TopicBarClickEventArgs) Handles 招聘菜单.LinkClick
        Try
            Select Case e.Link.Text
                Case "招聘来源", "招聘方式", "招聘分类", "人才等级", "岗位"
                    If Not CheckLimit("全部权限\招聘管理\招聘类型") Then
                        Dim Frm As New Frm基础资料
                        Frm.ActItem = e.Link.Text
                        Frm.ShowDialog()
                    End If
            End Select
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Zips the currently open database file into a user-chosen .HIB archive and stamps the backup
    ''' date in 账套设置. It is Friend so that other forms in the assembly can start a backup.
    ''' </summary>
    Friend Sub BackUpAcc()
        Try
            Dim ZipObj As New C1ZipFile
            Dim Sfd As New SaveFileDialog

            Sfd.Title = "账套备份"
            Sfd.Filter = "账套备份文件(*.HIB)|*.HIB|所有文件(*.*)|*.*"
            Sfd.RestoreDirectory = True
            Sfd.AddExtension = True

            ' 备份路径 seeds the dialog's folder when it is not DBNull. ExecuteScalar runs once for
            ' the test and again for the value.
            Cmd = New OleDb.OleDbCommand("SELECT 备份路径 FROM 账套设置", FrmLogin.SystemCon)
            If Not IsDBNull(Cmd.ExecuteScalar) Then
                Sfd.InitialDirectory() = Cmd.ExecuteScalar
            End If
            ' The default name is the database file name without its last four characters, plus
            ' the date in brackets. For example, DataSource "D:\data\acc.HIS" has its last slash
            ' at index 7 and length 15, so Substring(8, 15-7-5) gives "acc". Slashes in the date
            ' become dashes because "/" cannot appear in a file name.
            Sfd.FileName = FrmLogin.SystemCon.DataSource.Substring(FrmLogin.SystemCon.DataSource.LastIndexOfAny("\/".ToCharArray) + 1, Len(FrmLogin.SystemCon.DataSource) - FrmLogin.SystemCon.DataSource.LastIndexOfAny("\/".ToCharArray) - 5) & "(" & Date.Today.ToShortDateString.Replace("/", "-") & ")"
            If Sfd.ShowDialog() = DialogResult.OK And Sfd.FileName.Length > 0 Then
                ZipObj.Create(Sfd.FileName)
                ' The database file is stored as the archive's entry; the restore branch later
                ' extracts entry 0.
                ZipObj.Entries.Add(FrmLogin.SystemCon.DataSource)
                ' The UPDATE has no WHERE clause, so every row of 账套设置 gets the date. The value is
                ' embedded as a Jet #...# literal in the current culture's format.
                Cmd = New OleDb.OleDbCommand("UPDATE 账套设置 SET 最后备份日期=#" & Date.Today.ToString & "#", FrmLogin.SystemCon)
                Cmd.ExecuteNonQuery()
                MsgBox("账套备份成功！", vbInformation)
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Hover effect for every link label on the panels. Because sender is late-bound, any control
    ''' with ForeColor and Font works here.
    ''' </summary>
    Private Sub LinkLbl_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles 工资录入.MouseMove, 计件工资.MouseMove, 人员变动.MouseMove, 在线升级.MouseMove, 新建账套.MouseMove, 职称评定.MouseMove, 物品管理.MouseMove, 用户管理.MouseMove, 月末处理.MouseMove, 证照管理.MouseMove, 招聘计划.MouseMove, 招聘面试.MouseMove, 招聘甄选.MouseMove, 修改密码.MouseMove, 账套设置.MouseMove, 账套整理.MouseMove, 账套恢复.MouseMove, 账套备份.MouseMove, 人事档案.MouseMove, 人事提醒.MouseMove, 人才录用.MouseMove, 人才储备.MouseMove, 培训管理.MouseMove, 部门管理.MouseMove, 基础资料.MouseMove, 工资项目.MouseMove, 工资公式.MouseMove, 合同管理.MouseMove, 人员奖惩.MouseMove, 考评管理.MouseMove
        Try
            sender.ForeColor = Color.DarkOrange
            sender.Font = New Font("宋体", 10.5, FontStyle.Underline)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Undoes the hover styling from LinkLbl_MouseMove, putting back the system text colour and the
    ''' regular font.
    ''' </summary>
    Private Sub LinkLbl_MouseLeave1(ByVal sender As Object, ByVal e As System.EventArgs) Handles 部门管理.MouseLeave, 用户管理.MouseLeave, 新建账套.MouseLeave, 账套整理.MouseLeave, 账套整理.MouseLeave, 账套恢复.MouseLeave, 账套设置.MouseLeave, 账套备份.MouseLeave, 工资项目.MouseLeave, 工资公式.MouseLeave, 工资录入.MouseLeave, 人员变动.MouseLeave, 招聘面试.MouseLeave, 招聘甄选.MouseLeave, 培训管理.MouseLeave, 人才录用.MouseLeave, 修改密码.MouseLeave, 月末处理.MouseLeave, 物品管理.MouseLeave, 合同管理.MouseLeave, 证照管理.MouseLeave, 考评管理.MouseLeave, 计件工资.MouseLeave, 职称评定.MouseLeave, 基础资料.MouseLeave, 人员奖惩.MouseLeave, 人事档案.MouseLeave, 人事提醒.MouseLeave, 招聘计划.MouseLeave, 人才储备.MouseLeave
        Try
            sender.ForeColor = System.Drawing.SystemColors.ControlText
            sender.Font = New Font("宋体", 10.5, FontStyle.Regular)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Central click router for the link labels, switching on the control's Name rather than its
    ''' text. Most entries call CheckLimit first and go on only when it returns False. Each module
    ''' opens either as a modal dialog or as an MDI child default instance under FrmMdi.
    ''' </summary>
    Private Sub LinkLbl_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 工资录入.Click, 人才储备.Click, 人才录用.Click, 人事档案.Click, 人事提醒.Click, 修改密码.Click, 在线升级.Click, 基础资料.Click, 工资项目.Click, 工资公式.Click, 考评管理.Click, 合同管理.Click, 月末处理.Click, 人员奖惩.Click, 用户管理.Click, 证照管理.Click, 账套整理.Click, 账套设置.Click, 账套恢复.Click, 账套备份.Click, 新建账套.Click, 职称评定.Click, 物品管理.Click, 培训管理.Click, 计件工资.Click, 招聘面试.Click, 招聘甄选.Click, 招聘计划.Click, 人员变动.Click, 部门管理.Click
        Try
            Select Case CType(sender, System.Object).name
                Case "部门管理"
                    If Not CheckLimit("全部权限\组织机构\部门管理") Then
                        Dim Frm As New Frm树型项目
                        Frm.Text = "部门"
                        Frm.ShowDialog()
                    End If
                Case "基础资料"
                    If Not CheckLimit("全部权限\组织机构\基础资料") Then
                        Dim Frm As New Frm基础资料
                        Frm.ShowDialog()
                    End If
                Case "招聘计划"
                    If Not CheckLimit("全部权限\招聘管理\招聘计划") Then
                        ' A single Frm人事报表 default instance serves 招聘计划, 人才储备 and the personnel
                        ' items below. Each click re-parents it and sets its caption to the chosen
                        ' entry.
                        Frm人事报表.MdiParent = FrmMdi
                        Frm人事报表.Text = "招聘计划"
                        Frm人事报表.Show()
                    End If
                Case "人才储备"
                    If Not CheckLimit("全部权限\招聘管理\人才储备") Then
                        Frm人事报表.MdiParent = FrmMdi
                        Frm人事报表.Text = "人才储备"
                        Frm人事报表.Show()
                    End If
                Case "招聘面试"
                    If Not CheckLimit("全部权限\招聘管理\招聘面试") Then
                        Dim Frm As New Frm招聘面试
                        Frm.ShowDialog()
                    End If
                Case "招聘甄选"
                    ' 招聘甄选 and 人才录用 are gated by the same 招聘面试 permission node.
                    If Not CheckLimit("全部权限\招聘管理\招聘面试") Then
                        Dim Frm As New Frm招聘甄选
                        Frm.ShowDialog()
                    End If
                Case "人才录用"
                    If Not CheckLimit("全部权限\招聘管理\招聘面试") Then
                        Dim Frm As New Frm人才录用
                        Frm.ShowDialog()
                    End If
                Case "人事档案", "人员变动", "人员奖惩", "职称评定", "培训管理", "考评管理", "合同管理", "证照管理", "物品管理"
                    ' The permission path is built from the control name, so each of these labels
                    ' must be named exactly like its node under 全部权限\人事管理.
                    If Not CheckLimit("全部权限\人事管理\" & sender.name) Then
                        Frm人事报表.MdiParent = FrmMdi
                        Frm人事报表.Text = sender.name
                        Frm人事报表.Show()
                    End If
                Case "工资项目"
                    If Not CheckLimit("全部权限\工资管理\工资项目") Then
                        Dim Frm As New Frm工资项目
                        Frm.ShowDialog()
                    End If
                Case "工资公式"
                    If Not CheckLimit("全部权限\工资管理\工资公式") Then
                        Dim Frm As New Frm工资公式
                        Frm.ShowDialog()
                    End If
                Case "工资录入"
                    If Not CheckLimit("全部权限\工资管理\工资录入") Then
                        Frm工资录入.MdiParent = FrmMdi
                        ' The caption comes from the label's own Text, while 计件工资 below uses the
                        ' same form with a fixed caption.
                        Frm工资录入.Text = sender.text
                        Frm工资录入.Show()
                    End If
                Case "计件工资"
                    If Not CheckLimit("全部权限\工资管理\计件工资") Then
                        Frm工资录入.MdiParent = FrmMdi
                        Frm工资录入.Text = "计件工资"
                        Frm工资录入.Show()
                    End If
                Case "月末处理"
                    If Not CheckLimit("全部权限\工资管理\月末处理") Then
                        Dim Frm As New Frm月末结账
                        Frm.ShowDialog()
                    End If
                Case "人事提醒"
                    If Not CheckLimit("全部权限\系统管理\人事提醒") Then
                        Dim Frm As New Frm人事提醒
                        Frm.ShowDialog()
                    End If
                Case "账套设置"

                    If Not CheckLimit("全部权限\系统管理\账套设置") Then
                        Dim Frm As New Frm账套设置
                        ' The company name on the MDI window is refreshed only when the settings
                        ' dialog closes with OK.
                        If Frm.ShowDialog = DialogResult.OK Then
                            FrmMdi.单位名称.Text = Frm.单位名称.Text
                        End If
                    End If

                Case "用户管理"
                    ' 用户管理 is gated by the operator's name instead of CheckLimit, so only the
                    ' 系统管理员 login passes.
                    If FrmMdi.操作员.Text <> "系统管理员" Then
                        MsgBox("""用户管理""权限只有系统管理员拥有！", MsgBoxStyle.Exclamation)
                        Exit Sub
                    End If
                    Dim Frm用户管理 As New Frm用户管理
                    Frm用户管理.ActUser = FrmMdi.操作员.Text
                    Frm用户管理.ShowDialog()
                Case "修改密码"
                    If Not CheckLimit("全部权限\系统管理\修改密码") Then
                        Dim Frm用户管理_子项 As New Frm用户管理_子项
                        Frm用户管理_子项.lblusername.Text = "旧 密 码："
                        Frm用户管理_子项.Text = "修改密码 - " & FrmMdi.操作员.Text
                        Frm用户管理_子项.Txtname.PasswordChar = "*"
                        Frm用户管理_子项.ShowDialog()
                    End If

                ' Creating an account set skips CheckLimit. The chosen path goes to Frm账套设置
                ' through CreatAcc; on OK it becomes the login selection and the content of
                ' Login.ini, and the session switches to the 系统管理员 operator.
                Case "新建账套"
                    Dim Sfd As New SaveFileDialog
                    Sfd.Title = "新建账套"
                    Sfd.Filter = "账套文件(*.HIS)|*.HIS"
                    Sfd.RestoreDirectory = True
                    Sfd.AddExtension = True
                    If Sfd.ShowDialog() = DialogResult.OK And Sfd.FileName.Length > 0 Then
                        Dim Frm账套设置 As New Frm账套设置
                        Frm账套设置.Text = "新建账套"
                        Frm账套设置.CreatAcc = Sfd.FileName
                        If Frm账套设置.ShowDialog = DialogResult.OK Then
                            FrmLogin.C1DropDownControl1.Value = Sfd.FileName
                            FrmLogin.Addlogin(Sfd.FileName)
                            ' Login.ini is written in the current working directory and
                            ' overwritten with just the path.
                            My.Computer.FileSystem.WriteAllText(Directory.GetCurrentDirectory() & "\Login.ini", Sfd.FileName, False)
                            FrmMdi.Text = "萨博人事通2009" & " - " & Sfd.FileName
                            FrmMdi.操作员.Text = "系统管理员"
                        End If
                    End If
                Case "账套备份"
                    If Not CheckLimit("全部权限\系统管理\账套备份") Then
                        BackUpAcc()
                    End If
                ' Restores a .HIB backup by extracting its first entry. The resulting path is
                ' formed as the archive's folder plus the entry's file name, and it becomes the
                ' active account set the same way a new one does.
                Case "账套恢复"
                    If Not CheckLimit("全部权限\系统管理\账套恢复") Then
                        Dim DCompress As New C1ZipFile
                        Dim Ofd As New OpenFileDialog
                        Ofd.Title = "账套恢复"
                        Ofd.Filter = "账套压缩文件(*.HIB)|*.HIB|所有文件(*.*)|*.*"
                        Ofd.RestoreDirectory = True
                        Ofd.AddExtension = True
                        Cmd = New OleDb.OleDbCommand("SELECT 备份路径 FROM 账套设置", FrmLogin.SystemCon)
                        If Not IsDBNull(Cmd.ExecuteScalar) Then
                            Ofd.InitialDirectory() = Cmd.ExecuteScalar
                        End If
                        If Ofd.ShowDialog() = DialogResult.OK And Ofd.FileName.Length > 0 Then
                            DCompress.Open(Ofd.FileName)
                            DCompress.Entries.Extract(0)
                            Dim stAccount As String = Path.GetDirectoryName(Ofd.FileName) & "\" & DCompress.Entries(0).FileName
                            ' This collapses the double separator that appears when the archive
                            ' sits in a drive root. For example, "D:\" & "\" & "acc.HIS" gives
                            ' "D:\\acc.HIS", which becomes "D:\acc.HIS".
                            stAccount = stAccount.Replace("\\", "\")
                            MsgBox("账套恢复至""" & stAccount & """成功！", vbInformation)
                            FrmLogin.C1DropDownControl1.Value = stAccount
                            FrmLogin.Addlogin(stAccount)
                            My.Computer.FileSystem.WriteAllText(Directory.GetCurrentDirectory() & "\Login.ini", stAccount, False)
                            FrmMdi.Text = "萨博人事通2009" & " - " & stAccount
                            FrmMdi.操作员.Text = "系统管理员"
                        End If
                    End If
                ' Compacts the open Jet database. The connection is closed, the database is
                ' compacted into TEMP.HIS in the current directory, that copy overwrites the
                ' original, and the connection is reopened. Engine Type 5 selects the Jet 4.0 file
                ' format.
                Case "账套整理"
                    If Not CheckLimit("全部权限\系统管理\账套整理") Then
                        Try
                            Dim JroObj As JetEngine = New JetEngineClass()
                            ' CompactDatabase refuses to write to an existing destination, so any
                            ' leftover TEMP.HIS is removed first.
                            If My.Computer.FileSystem.FileExists("TEMP.HIS") Then My.Computer.FileSystem.DeleteFile("TEMP.HIS")
                            ' The connection is closed because compaction needs the source file
                            ' free of open handles.
                            FrmLogin.SystemCon.Close()
                            JroObj.CompactDatabase("Provider=Microsoft.Jet.OLEDB.4.0;jet oledb:database password='YOUR_DB_PASSWORD';Data Source=" & FrmLogin.SystemCon.DataSource, "Provider=Microsoft.Jet.OLEDB.4.0;jet oledb:database password='YOUR_DB_PASSWORD';Data Source=TEMP.HIS;Jet OLEDB:Engine Type=5")
                            My.Computer.FileSystem.CopyFile("TEMP.HIS", FrmLogin.SystemCon.DataSource, True)
                            If My.Computer.FileSystem.FileExists("TEMP.HIS") Then My.Computer.FileSystem.DeleteFile("TEMP.HIS")
                            FrmLogin.SystemCon.Open()
                            MsgBox("账套整理成功！", vbInformation)
                        Catch ex As Exception
                            MsgBox(ex.Message)
                        End Try
                    End If
                Case "在线升级"
                    If Not CheckLimit("全部权限\系统管理\在线升级") Then
                        Dim UpdateProcessID As Integer
                        ' Shell starts the updater in the working directory without waiting (Wait
                        ' is False) and returns its process id.
                        UpdateProcessID = Shell("在线升级.EXE", AppWinStyle.NormalFocus, False)
                    End If
            End Select
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Routes clicks on the personnel topic bar. 部门 and 人员类别 reuse the 组织机构 permission nodes and
    ''' forms, and both analysis reports share the Frm人事分析表 default instance, whose caption carries
    ''' the link text.
    ''' </summary>
    Private Sub 人事管理_LinkClick(ByVal sender As Object, ByVal e As C1.Win.C1Command.C1TopicBarClickEventArgs) Handles 人事管理.LinkClick
        Try
            Select Case e.Link.Text
                Case "人事项目"
                    If Not CheckLimit("全部权限\人事管理\人事项目") Then
                        Dim Frm人事项目 As New Frm人事项目
                        Frm人事项目.ShowDialog()
                    End If
                Case "部门"
                    If Not CheckLimit("全部权限\组织机构\部门管理") Then
                        Dim Frm树型项目 As New Frm树型项目
                        Frm树型项目.Text = "部门"
                        Frm树型项目.ShowDialog()
                    End If
                Case "人员类别"
                    If Not CheckLimit("全部权限\组织机构\基础资料") Then
                        Dim Frm As New Frm基础资料
                        Frm.ActItem = e.Link.Text
                        Frm.ShowDialog()
                    End If
                Case "人员结构分析", "年龄工龄分析"
                    If Not CheckLimit("全部权限\人事管理\人事汇总分析") Then
                        Frm人事分析表.Text = e.Link.Text
                        Frm人事分析表.MdiParent = FrmMdi
                        Frm人事分析表.Show()
                    End If
            End Select
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Writes the two halves of an activation code to the device: the high half at offset 0, then
    ''' the low half at offset 4. The second write runs only when the first returns 0. Both halves
    ''' are normalised by MakeZero first, because WriteKey reads exactly eight hex characters.
    ''' </summary>
    Private Function WriteSN(ByVal HKey As String, ByVal LKey As String) As Integer
        Try
            HKey = MakeZero(HKey)


            LKey = MakeZero(LKey)
            WriteSN = WriteKey(0, HKey)

            If WriteSN = 0 Then
                WriteSN = WriteKey(4, LKey)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' Left-pads to eight characters with zeros and upper-cases the result, so "1a2b" becomes
    ''' "00001A2B". Upper case matters because Sub_HexToInt only matches capital letters. Input
    ''' longer than eight characters gives a negative MakeCount, so the loop does not run and the
    ''' text stays as it is.
    ''' </summary>
    Private Function MakeZero(ByVal in_string As String) As String
        Try
            Dim MakeCount, ii As Integer
            MakeZero = in_string
            MakeCount = 8 - Len(MakeZero)
            For ii = 1 To MakeCount
                MakeZero = "0" & MakeZero
            Next ii
            MakeZero = UCase(MakeZero)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Function
    ''' <summary>
    ''' Splits eight hex characters into four bytes and writes each one with YWriteEx. Pair ii goes
    ''' to address 3-ii+pos, so the leading pair lands highest. For pos 0 and "00001A2B": "00"→3,
    ''' "00"→2, "1A"=26→1, "2B"=43→0.
    ''' </summary>
    Private Function WriteKey(ByVal pos As Integer, ByVal in_string As String) As Integer
        Dim ii As Integer
        Dim ret As Integer
        Try
            For ii = 0 To 3
                ret = soft_enc_11.YWriteEx(HexToInt(Mid(in_string, ii * 2 + 1, 2)), 3 - ii + pos, "")
            Next ii

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Function
    ''' <summary>
    ''' Combines two hex characters into one byte value, for example "1A" gives 1*16+10 = 26.
    ''' </summary>
    Private Function HexToInt(ByVal in_string As String) As Integer
        Try
            HexToInt = Sub_HexToInt(Mid(in_string, 1, 1)) * 16 + Sub_HexToInt(Mid(in_string, 2, 1))
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Maps one upper-case hex character to its value. Any other character, including lower-case
    ''' letters, matches no case and leaves the default result of 0.
    ''' </summary>
    Private Function Sub_HexToInt(ByVal in_string As String) As Integer
        Try
            Select Case in_string
                Case "0"
                    Sub_HexToInt = 0
                Case "1"
                    Sub_HexToInt = 1
                Case "2"
                    Sub_HexToInt = 2
                Case "3"
                    Sub_HexToInt = 3
                Case "4"
                    Sub_HexToInt = 4
                Case "5"
                    Sub_HexToInt = 5
                Case "6"
                    Sub_HexToInt = 6
                Case "7"
                    Sub_HexToInt = 7
                Case "8"
                    Sub_HexToInt = 8
                Case "9"
                    Sub_HexToInt = 9
                Case "A"
                    Sub_HexToInt = 10
                Case "B"
                    Sub_HexToInt = 11
                Case "C"
                    Sub_HexToInt = 12
                Case "D"
                    Sub_HexToInt = 13
                Case "E"
                    Sub_HexToInt = 14
                Case "F"
                    Sub_HexToInt = 15
            End Select

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Routes help-menu commands by the C1Command name. 激活加密狗 can also be triggered from Dog
    ''' through PerformClick.
    ''' </summary>
    Private Sub 帮助_Click(ByVal sender As Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 关于萨博人事通.Click, 帮助手册.Click, 激活加密狗.Click, 显示产品编号.Click, 萨博软件网站.Click
        Try
            Select Case e.CallerLink.Command.Name
                Case "帮助手册"
                    Help.ShowHelp(Me, System.IO.Path.Combine(Directory.GetCurrentDirectory(), "帮助.chm"))
                Case "萨博软件网站"
                    System.Diagnostics.Process.Start("http://www.hrsuite.example")
                Case "显示产品编号"
                    MsgBox("产品编号：" & soft_enc_11.ID)
                Case "激活加密狗"

                    Dim OpenFileDiag As New OpenFileDialog
                    OpenFileDiag.Title = "打开激活文件"
                    OpenFileDiag.Filter = "激活文件(*.cert)|*.cert"
                    OpenFileDiag.RestoreDirectory = True
                    ' The dialog proposes the device ID as the file name, so a certificate named
                    ' after the device is picked up directly.
                    OpenFileDiag.FileName = soft_enc_11.ID
                    If OpenFileDiag.ShowDialog() = DialogResult.OK Then

                        Dim Myfile As New StreamReader(OpenFileDiag.FileName)
                        Dim MyFileStr As String = Myfile.ReadToEnd()
                        ' The first 16 characters of the certificate are the high and low halves.
                        ' A shorter file makes Substring throw, and the outer Catch shows the
                        ' message.
                        WriteSN(MyFileStr.Substring(0, 8), MyFileStr.Substring(8, 8))

                        Dim ms As SoftKey
                        ms = New SoftKey
                        ' A fresh SoftKey checks the key that was just written. On success Dog
                        ' runs again to update the menu items and the status label.
                        ms.Ini()
                        If ms.CheckKey Then
                            MsgBox("激活加密狗成功，软件已授权！", MsgBoxStyle.Information)
                            Call Dog()
                        Else
                            MsgBox("激活加密狗失败，请联系软件开发商！", MsgBoxStyle.Information)
                        End If
                    End If
                Case "关于萨博人事通"
                    Dim AboutDiag As New FrmAbout
                    AboutDiag.ShowDialog()
            End Select
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' After the licence check, the reminder dialog opens automatically if the 自动运行提醒 setting is
    ''' on.
    ''' </summary>
    Private Sub FrmMain_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Try
            Call Dog()
            ' Application.Exit in Dog closes this form but does not end this handler.
            If Me.IsDisposed Then Exit Sub
            Cmd = New OleDb.OleDbCommand("SELECT 自动运行提醒 FROM 账套设置", FrmLogin.SystemCon)
            ' The scalar is compared to True through late binding, so a true setting opens the
            ' reminder dialog.
            If Cmd.ExecuteScalar = True Then
                Dim Frm人事提醒 As New Frm人事提醒
                Frm人事提醒.ShowDialog()
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 文件_Click(ByVal sender As Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 打开账套.Click, 退出.Click
        Try
            Select Case e.CallerLink.Command.Name
                Case "打开账套"
                    ' The login form is shown again with TextBox1 cleared before another account
                    ' set is opened.
                    FrmLogin.TextBox1.Text = ""
                    FrmLogin.Show()
                Case "退出"
                    FrmMdi.Close()
            End Select
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True when access must be blocked, which is why every caller proceeds only on Not
    ''' CheckLimit. The table 用户权限 has one column per operator name and one row per node path. The
    ''' path is passed as a positional "?" parameter, and any "]" is stripped from the operator name
    ''' so the bracketed column name stays closed. When access is allowed, the function returns the
    ''' default False.
    ''' </summary>
    Public Function CheckLimit(ByVal L As String) As Boolean
        Try
            Cmd = New OleDb.OleDbCommand("SELECT [" & FrmMdi.操作员.Text.Replace("]", "") & "] FROM 用户权限 WHERE 节点路径=?", FrmLogin.SystemCon)
            Cmd.Parameters.AddWithValue("节点路径", L)
            ' A row without permission gives False here. The message drops the root and turns
            ' separators into dashes, so "全部权限\工资管理\工资录入" is shown as "工资管理 - 工资录入".
            If Cmd.ExecuteScalar = False Then
                MsgBox("没有""" & L.Replace("全部权限\", "").Replace("\", " - ") & """权限！", MsgBoxStyle.Information)
                Return True
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            ' Any query failure, for example an operator with no matching column, also blocks
            ' access.
            Return True
        End Try
    End Function

    ''' <summary>
    ''' The selected row of MySelItem (0 to 4) brings the matching panel to the front, sends the
    ''' other four to the back, and swaps the selector's background image. Any other row value
    ''' changes nothing.
    ''' </summary>
    Private Sub Myselitem_RowColChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles MySelItem.RowColChange
        Try
            Select Case MySelItem.RowSel()
                Case 0
                    Me.Panel1.BringToFront()
                    Me.Panel2.SendToBack()
                    Me.Panel3.SendToBack()
                    Me.Panel4.SendToBack()
                    Me.Panel5.SendToBack()
                    Me.MySelItem.BackgroundImage = My.Resources.软件主界按钮1
                Case 1
                    Me.Panel1.SendToBack()
                    Me.Panel2.BringToFront()
                    Me.Panel3.SendToBack()
                    Me.Panel4.SendToBack()
                    Me.Panel5.SendToBack()
                    Me.MySelItem.BackgroundImage = My.Resources.软件主界按钮2
                Case 2
                    Me.Panel1.SendToBack()
                    Me.Panel2.SendToBack()
                    Me.Panel3.BringToFront()
                    Me.Panel4.SendToBack()
                    Me.Panel5.SendToBack()
                    Me.MySelItem.BackgroundImage = My.Resources.软件主界按钮3
                Case 3
                    Me.Panel1.SendToBack()
                    Me.Panel2.SendToBack()
                    Me.Panel3.SendToBack()
                    Me.Panel4.BringToFront()
                    Me.Panel5.SendToBack()
                    Me.MySelItem.BackgroundImage = My.Resources.软件主界按钮4
                Case 4
                    Me.Panel1.SendToBack()
                    Me.Panel2.SendToBack()
                    Me.Panel3.SendToBack()
                    Me.Panel4.SendToBack()
                    Me.Panel5.BringToFront()
                    Me.MySelItem.BackgroundImage = My.Resources.软件主界按钮5
            End Select

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
