Imports System.IO
Imports fentalix

' The account and system jobs and 文件 → 打开账套, from FrmMain's 系统 links and menus.
Public Class SystemTests
    ' The program's default forms are per thread: read them on the UI thread.
    Private Shared ReadOnly Property F As fentalix.My.MyProject.MyForms
        Get
            Return fentalix.My.MyProject.Forms
        End Get
    End Property

    ' Logs in and waits for the main window's first Shown: the licence check records the trial and
    ' shows its boxes, which must not take the answers a test queues.
    Friend Shared Sub Start()
        ' Login must succeed before the wait below means anything; the assertion stops the test at
        ' once otherwise.
        Assert.True(Gui.Login())
        ' A ten-second deadline bounds the wait, so a box that never closes lets the test go on
        ' and fail on its own checks instead of hanging.
        Dim Until As Date = Now.AddSeconds(10)
        ' Each pass pumps messages so the main window's Shown handler and its boxes can run, then
        ' sleeps 20 ms to avoid a busy spin; the loop ends once the registry key exists and no
        ' open form is modal, or when the deadline passes.
        Do
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop Until Now > Until OrElse (My.Computer.Registry.CurrentUser.OpenSubKey("Software\3001") IsNot Nothing AndAlso Application.OpenForms.Cast(Of Form).All(Function(b) Not b.Modal))
    End Sub

    ''' <summary>
    ''' Returns the folder of the open account file, taken from the system connection's DataSource,
    ''' so files the tests create sit beside the account.
    ''' </summary>
    Private Shared Function Dir() As String
        Return Path.GetDirectoryName(CStr(F.FrmLogin.SystemCon.DataSource))
    End Function

    ''' <summary>
    ''' Reads the stored password bytes for one user and decodes them as UTF-16, so a test can
    ''' compare the stored value with the text it typed.
    ''' </summary>
    Private Shared Function Pwd(ByVal User As String) As String
        Return Text.Encoding.Unicode.GetString(Gui.Sql("SELECT 用户密码 FROM 用户管理 WHERE 用户名称=?", User))
    End Function

    ' An overdue backup is offered on 退出; Cancel on the exit question keeps the program open.
    <Fact>
    Public Sub ExitOffersAnOverdueBackupAndCancelKeepsTheProgram()
        Gui.Run(Sub()
                    Start()
                    ' Turning the reminder on and dating the last backup 40 days back makes the
                    ' backup overdue when 退出 runs.
                    Gui.Sql("UPDATE 账套设置 SET 退出提醒备份=TRUE, 最后备份日期=?", Date.Today.AddDays(-40))
                    ' Box count before the click, so the number of boxes 退出 shows can be measured
                    ' as a difference.
                    Dim n As Integer = Gui.Boxes
                    ' Answers are queued in the order the boxes appear: No declines the backup
                    ' offer, then Cancel answers the exit question.
                    Gui.Answers.Enqueue(DialogResult.No)
                    Gui.Answers.Enqueue(DialogResult.Cancel)
                    F.FrmMain.退出.PerformClick()
                    ' Two boxes are expected: the backup offer and the exit question.
                    Assert.Equal(n + 2, Gui.Boxes)
                    ' With the backup dated today, the second 退出 should skip the offer and ask
                    ' only the exit question.
                    Gui.Sql("UPDATE 账套设置 SET 最后备份日期=?", Date.Today)
                    Gui.Answers.Enqueue(DialogResult.Cancel)
                    F.FrmMain.退出.PerformClick()
                    ' Only one more box is expected, since no backup is offered this time.
                    Assert.Equal(n + 3, Gui.Boxes)
                    Assert.True(F.FrmMdi.Visible)
                End Sub)
    End Sub

    ' 新建账套 copies the account to the new file, empties its lists and switches to it.
    <Fact>
    Public Sub NewAccountIsCreatedEmptyAndOpened()
        Gui.Run(Sub()
                    Start()
                    ' A department row in the current account; if the new account's 部门 is empty
                    ' afterwards, the copy really cleared its lists.
                    Gui.Sql("INSERT INTO 部门(部门代码,部门名称,上级代码) VALUES ('01','总部','')")
                    Dim NewAcc As String = Path.Combine(Dir(), "乙.HIS")
                    ' NewAcc is handed to Gui.OnFile before the click, as the file the command
                    ' will create.
                    Gui.OnFile(NewAcc)
                    ' The settings form that opens for the new account gets a company name and is
                    ' confirmed.
                    Gui.OnShow(Of Frm账套设置)(Sub(s)
                                               s.单位名称.Text = "乙公司"
                                               s.BtnOK.PerformClick()
                                           End Sub)
                    Gui.Click(F.FrmMain.新建账套)
                    ' The system connection now points at the new file, not the old one.
                    Assert.Equal(NewAcc, F.FrmLogin.SystemCon.DataSource)
                    Assert.Equal("乙公司", Gui.Sql("SELECT 单位名称 FROM 账套设置"))
                    Assert.Equal(0, CInt(Gui.Sql("SELECT COUNT(*) FROM 部门")))
                    ' Login.ini in the working directory should hold the new path; Trim drops any
                    ' trailing line break.
                    Assert.Equal(NewAcc, File.ReadAllText("Login.ini").Trim)
                End Sub)
    End Sub

    ' 账套设置 refuses an empty 单位名称, then saves the name into the account and the status bar.
    <Fact>
    Public Sub SettingsRefuseAnEmptyNameThenSave()
        Gui.Run(Sub()
                    Start()
                    Dim Refused As Boolean
                    ' BeginInvoke defers the steps until the form is shown and running; reading
                    ' Visible right after the first OK shows whether the empty name kept the form
                    ' open.
                    Gui.OnShow(Of Frm账套设置)(Sub(s) s.BeginInvoke(Sub()
                                                                      s.单位名称.Text = ""
                                                                      s.BtnOK.PerformClick()
                                                                      Refused = s.Visible
                                                                      s.单位名称.Text = "甲公司"
                                                                      s.退出提醒备份.Checked = True
                                                                      s.BtnOK.PerformClick()
                                                                  End Sub))
                    Gui.Click(F.FrmMain.账套设置)
                    Assert.True(Refused)
                    Assert.Equal("甲公司", Gui.Sql("SELECT 单位名称 FROM 账套设置"))
                    ' The 退出提醒备份 checkbox ticked in the form is saved with the name.
                    Assert.True(Gui.Sql("SELECT 退出提醒备份 FROM 账套设置"))
                    ' The status bar label on FrmMdi shows the saved name.
                    Assert.Equal("甲公司", F.FrmMdi.单位名称.Text)
                End Sub)
    End Sub

    ' 账套备份 writes the .HIB and the date; 账套恢复 unpacks it beside the .HIB and opens it.
    <Fact>
    Public Sub BackupThenRestoreIntoAnotherFolder()
        Gui.Run(Sub()
                    Start()
                    ' A subfolder of the account's folder, so the restore lands in a different
                    ' folder from the open account.
                    Dim Sub1 As String = Directory.CreateDirectory(Path.Combine(Dir(), "备份")).FullName
                    ' A known name and a date nine days back, so the backup's date update and the
                    ' restore's return of the old name can both be seen.
                    Gui.Sql("UPDATE 账套设置 SET 单位名称='备份前', 最后备份日期=?", Date.Today.AddDays(-9))
                    Gui.OnFile(Path.Combine(Sub1, "甲.HIB"))
                    Gui.Click(F.FrmMain.账套备份)
                    Assert.True(File.Exists(Path.Combine(Sub1, "甲.HIB")))
                    Assert.Equal(Date.Today, Gui.Sql("SELECT 最后备份日期 FROM 账套设置"))
                    ' Changed after the backup; the restore must bring back '备份前'.
                    Gui.Sql("UPDATE 账套设置 SET 单位名称='备份后'")
                    Gui.OnFile(Path.Combine(Sub1, "甲.HIB"))
                    Gui.Click(F.FrmMain.账套恢复)
                    ' The restored account is Account.HIS beside the .HIB; the DataSource is
                    ' normalised with Replace and GetFullPath so its separators compare equal with
                    ' Path.Combine.
                    Assert.Equal(Path.Combine(Sub1, "Account.HIS"), Path.GetFullPath(F.FrmLogin.SystemCon.DataSource.Replace("\", "/")))
                    Assert.Equal("备份前", Gui.Sql("SELECT 单位名称 FROM 账套设置"))
                End Sub)
    End Sub

    ' 账套整理 compacts the open account and reopens it with its data.
    <Fact>
    Public Sub CompactKeepsTheDataAndReopens()
        Gui.Run(Sub()
                    Start()
                    ' Most 列属性 rows are deleted so compaction has space to reclaim; only the 人事档案
                    ' rows are kept and counted.
                    Gui.Sql("DELETE * FROM 列属性 WHERE 所属窗体<>'人事档案'")
                    Dim Size As Long = New FileInfo(F.FrmLogin.SystemCon.DataSource).Length
                    Dim Rows As Object = Gui.Sql("SELECT COUNT(*) FROM 列属性")
                    Gui.Click(F.FrmMain.账套整理)
                    Assert.Equal(Rows, Gui.Sql("SELECT COUNT(*) FROM 列属性"))
                    ' The file must shrink after compaction.
                    Assert.True(New FileInfo(F.FrmLogin.SystemCon.DataSource).Length < Size)
                    ' The working file TEMP.HIS must be gone once the account is reopened.
                    Assert.False(File.Exists("TEMP.HIS"))
                End Sub)
    End Sub

    ' 用户管理 adds two users, renames one and deletes the other, with their 用户权限 columns.
    <Fact>
    Public Sub UsersAddRenameDelete()
        Gui.Run(Sub()
                    Start()
                    Gui.OnShow(Of Frm用户管理)(Sub(u) u.BeginInvoke(Sub()
                                                                      ' Each pass registers the child dialog handler
                                                                      ' before clicking Add, so the dialog that Add opens
                                                                      ' gets that pass's name; VB gives each pass its own
                                                                      ' Name for the lambda to capture.
                                                                      For Each Name As String In {"张三", "王五"}
                                                                          Gui.OnShow(Of Frm用户管理_子项)(Sub(s)
                                                                                                           s.Txtname.Text = Name
                                                                                                           s.Txtnewpsw.Text = "pw" : s.Txtconfirmpsw.Text = "pw"
                                                                                                           s.BtnOK.PerformClick()
                                                                                                       End Sub)
                                                                          u.BtnAdd.PerformClick()
                                                                      Next
                                                                      ' The tree node is looked up by key; the test
                                                                      ' expects each node's key to be the user name.
                                                                      u.TreeView1.SelectedNode = u.TreeView1.Nodes("张三")
                                                                      ' Only the name changes, so the password 'pw' must
                                                                      ' carry over to 李四.
                                                                      Gui.OnShow(Of Frm用户管理_子项)(Sub(s)
                                                                                                       s.Txtname.Text = "李四"
                                                                                                       s.BtnOK.PerformClick()
                                                                                                   End Sub)
                                                                      u.BtnModify.PerformClick()
                                                                      u.TreeView1.SelectedNode = u.TreeView1.Nodes("王五")
                                                                      u.BtnDel.PerformClick()
                                                                      ' Closing the user form lets Gui.Click below return.
                                                                      u.Close()
                                                                  End Sub))
                    Gui.Click(F.FrmMain.用户管理)
                    ' Two rows: the user 系统管理员 and 李四.
                    Assert.Equal(2, CInt(Gui.Sql("SELECT COUNT(*) FROM 用户管理")))
                    Assert.Equal("pw", Pwd("李四"))
                    Dim Cols As Func(Of String, Integer) = Function(c) CInt(Gui.Sql("SELECT COUNT(*) FROM pragma_table_info('用户权限') WHERE name=?", c))
                    ' The rename must move the rights column to 李四, and the delete must drop 王五's
                    ' column.
                    Assert.Equal({1, 0, 0}, {Cols("李四"), Cols("王五"), Cols("张三")})
                End Sub)
    End Sub

    ' The user dialog refuses an empty name and a name already there.
    <Fact>
    Public Sub UserDialogRefusesEmptyAndDuplicateNames()
        Gui.Run(Sub()
                    Start()
                    Dim Open As New List(Of Boolean)
                    Gui.OnShow(Of Frm用户管理)(Sub(u) u.BeginInvoke(Sub()
                                                                      ' The inner BeginInvoke lets the child dialog finish
                                                                      ' showing before its OK is clicked; an empty name
                                                                      ' and the existing name 系统管理员 are each tried,
                                                                      ' recording whether the dialog stayed open.
                                                                      Gui.OnShow(Of Frm用户管理_子项)(Sub(s) s.BeginInvoke(Sub()
                                                                                                                             For Each Name As String In {"", "系统管理员"}
                                                                                                                                 s.Txtname.Text = Name
                                                                                                                                 s.BtnOK.PerformClick()
                                                                                                                                 Open.Add(s.Visible)
                                                                                                                             Next
                                                                                                                             ' Neither name was accepted, so the dialog is closed
                                                                                                                             ' by hand.
                                                                                                                             s.Close()
                                                                                                                         End Sub))
                                                                      u.BtnAdd.PerformClick()
                                                                      u.Close()
                                                                  End Sub))
                    Gui.Click(F.FrmMain.用户管理)
                    Assert.Equal({True, True}, Open.ToArray)
                    ' Only the user 系统管理员 remains; neither refused name was stored.
                    Assert.Equal(1, CInt(Gui.Sql("SELECT COUNT(*) FROM 用户管理")))
                End Sub)
    End Sub

    ' 文件 → 打开账套: rights cleared in 权限设置 block that user's entry after logging in as that user,
    ' picked from the login's user box.
    <Fact>
    Public Sub RightsAreEnforcedAtTheUsersLogin()
        Gui.Run(Sub()
                    Start()
                    ' A user inserted straight into the table with an empty password byte array.
                    Gui.Sql("INSERT INTO 用户管理(用户名称,用户密码) VALUES ('张三',?)", New Byte() {})
                    ' A column per user holds that user's rights; DEFAULT TRUE starts 张三 with
                    ' every right granted.
                    Gui.Sql("ALTER TABLE 用户权限 ADD COLUMN [张三] BIT DEFAULT TRUE")
                    Gui.OnShow(Of Frm用户管理)(Sub(u) u.BeginInvoke(Sub()
                                                                      u.TreeView1.SelectedNode = u.TreeView1.Nodes("张三")
                                                                      Gui.OnShow(Of Frm用户权限)(Sub(r)
                                                                                                 ' Find searches the whole tree, and the first match
                                                                                                 ' for 账套设置 is unchecked.
                                                                                                 r.TreeView1.Nodes.Find("账套设置", True)(0).Checked = False
                                                                                                 r.BtnOK.PerformClick()
                                                                                             End Sub)
                                                                      u.BtnLimit.PerformClick()
                                                                      u.Close()
                                                                  End Sub))
                    Gui.Click(F.FrmMain.用户管理)
                    ' Only the cleared node is stored as FALSE.
                    Assert.False(Gui.Sql("SELECT [张三] FROM 用户权限 WHERE 节点路径='全部权限\系统管理\账套设置'"))
                    ' A sibling node under 系统管理 keeps its right.
                    Assert.True(Gui.Sql("SELECT [张三] FROM 用户权限 WHERE 节点路径='全部权限\系统管理\账套备份'"))
                    ' Reopening the login, picking 张三 and pressing OK without typing a password
                    ' logs in as that user.
                    F.FrmMain.打开账套.PerformClick()
                    F.FrmLogin.用户名称.SelectedIndex = F.FrmLogin.用户名称.Items.IndexOf("张三")
                    F.FrmLogin.BtnOK.PerformClick()
                    Assert.Equal("张三", F.FrmMdi.操作员.Text)
                    Dim Opened As Integer = 0
                    ' Counts any opening of the settings form; a blocked right should leave the
                    ' count at zero.
                    Gui.OnShow(Of Frm账套设置)(Sub(s)
                                               Opened += 1
                                               s.Close()
                                           End Sub)
                    Gui.Click(F.FrmMain.账套设置)
                    ' Pumps messages so any opening posted by the click happens before the check.
                    Application.DoEvents()
                    Assert.Equal(0, Opened)
                End Sub)
    End Sub

    ' 文件 → 打开账套 opens another account file.
    <Fact>
    Public Sub OpenAccountSwitchesToAnotherFile()
        Gui.Run(Sub()
                    Start()
                    Gui.Sql("UPDATE 账套设置 SET 单位名称='乙公司'")
                    Dim Other As String = Path.Combine(Dir(), "乙.HIS")
                    ' The copy is taken while the name is 乙公司; the original is then renamed, so
                    ' the two files differ by name.
                    File.Copy(F.FrmLogin.SystemCon.DataSource, Other)
                    Gui.Sql("UPDATE 账套设置 SET 单位名称='甲公司'")
                    F.FrmMain.打开账套.PerformClick()
                    ' The login's file value is set to the copy, so OK opens that file.
                    F.FrmLogin.C1DropDownControl1.Value = Other
                    F.FrmLogin.BtnOK.PerformClick()
                    Assert.Equal(Other, F.FrmLogin.SystemCon.DataSource)
                    ' The status bar shows the copy's company name.
                    Assert.Equal("乙公司", F.FrmMdi.单位名称.Text)
                End Sub)
    End Sub

    ' 修改密码 refuses a wrong old password and keeps the old one; the right one changes it.
    <Fact>
    Public Sub PasswordChangeNeedsTheOldPassword()
        Gui.Run(Sub()
                    Start()
                    Dim AfterWrong As String = Nothing
                    ' The test types the old password into Txtname; the first attempt uses a wrong
                    ' one, the second clears it.
                    Gui.OnShow(Of Frm用户管理_子项)(Sub(s) s.BeginInvoke(Sub()
                                                                         s.Txtnewpsw.Text = "新码" : s.Txtconfirmpsw.Text = "新码"
                                                                         s.Txtname.Text = "错"
                                                                         s.BtnOK.PerformClick()
                                                                         ' The stored password is read between the two OKs,
                                                                         ' while the dialog is still open.
                                                                         AfterWrong = Pwd("系统管理员")
                                                                         s.Txtname.Text = ""
                                                                         s.BtnOK.PerformClick()
                                                                     End Sub))
                    Gui.Click(F.FrmMain.修改密码)
                    ' The wrong attempt must leave the stored password as it was.
                    Assert.Equal("", AfterWrong)
                    Assert.Equal("新码", Pwd("系统管理员"))
                End Sub)
    End Sub

    ' 人事提醒 adds, edits and deletes reminders, counts and lists the people each finds, and
    ' refuses a formula that does not run; the checkbox sets 自动运行提醒.
    <Fact>
    Public Sub RemindersFindPeopleAndAreMaintained()
        Gui.Run(Sub()
                    Start()
                    ' Three people, two of them male, so the 男职工 reminder should find two.
                    Gui.Sql("INSERT INTO 人事档案(职员代码,职员姓名,性别) VALUES ('001','张三','男'),('002','李四','女'),('003','王五','男')")
                    Dim Counted As String = Nothing, Listed As Integer, Refused As Boolean
                    Gui.OnShow(Of Frm人事提醒)(Sub(r) r.BeginInvoke(Sub()
                                                                      ' Two reminders are added in order; 旧 is later
                                                                      ' edited into 女职工.
                                                                      For Each p As String() In {New String() {"男职工", "性别='男'"}, New String() {"旧", "ID>0"}}
                                                                          Gui.OnShow(Of Frm人事提醒_子项)(Sub(s)
                                                                                                           s.ItemName.Text = p(0) : s.ItemFormual.Text = p(1)
                                                                                                           s.BtnOK.PerformClick()
                                                                                                       End Sub)
                                                                          r.BtnAdd.PerformClick()
                                                                      Next
                                                                      ' The node text carries the count of people the
                                                                      ' formula finds.
                                                                      Counted = r.TreeView1.Nodes(0).Nodes("男职工").Text
                                                                      r.TreeView1.SelectedNode = r.TreeView1.Nodes(0).Nodes("男职工")
                                                                      ' Selecting a reminder fills MyTable with the people
                                                                      ' it finds.
                                                                      Listed = r.MyTable.Rows.Count
                                                                      r.TreeView1.SelectedNode = r.TreeView1.Nodes(0).Nodes("旧")
                                                                      Gui.OnShow(Of Frm人事提醒_子项)(Sub(s) s.BeginInvoke(Sub()
                                                                                                                             ' An invalid formula must keep the dialog open; the
                                                                                                                             ' same dialog is then given a valid name and
                                                                                                                             ' formula.
                                                                                                                             s.ItemFormual.Text = "性别 性别"
                                                                                                                             s.BtnOK.PerformClick()
                                                                                                                             Refused = s.Visible
                                                                                                                             s.ItemName.Text = "女职工" : s.ItemFormual.Text = "性别='女'"
                                                                                                                             s.BtnOK.PerformClick()
                                                                                                                         End Sub))
                                                                      r.BtnModify.PerformClick()
                                                                      r.TreeView1.SelectedNode = r.TreeView1.Nodes(0).Nodes("男职工")
                                                                      ' Deleting 男职工 leaves only the edited reminder.
                                                                      r.BtnDel.PerformClick()
                                                                      ' The checkbox is set before Close; the test expects
                                                                      ' it saved as 自动运行提醒.
                                                                      r.CheckBox1.Checked = True
                                                                      r.Close()
                                                                  End Sub))
                    Gui.Click(F.FrmMain.人事提醒)
                    Assert.Equal("男职工 2 人", Counted)
                    Assert.Equal(2, Listed)
                    Assert.True(Refused)
                    Assert.Equal(1, CInt(Gui.Sql("SELECT COUNT(*) FROM 人事提醒")))
                    Assert.Equal("性别='女'", Gui.Sql("SELECT 公式 FROM 人事提醒 WHERE 名称='女职工'"))
                    Assert.True(Gui.Sql("SELECT 自动运行提醒 FROM 账套设置"))
                End Sub)
    End Sub

    ' 帮助 → 关于 shows the program's title from the main window.
    <Fact>
    Public Sub AboutShowsTheProgramTitle()
        Gui.Run(Sub()
                    Start()
                    Dim Title As String = Nothing
                    Gui.OnShow(Of FrmAbout)(Sub(a)
                                               Title = a.标题.Text
                                               a.Close()
                                           End Sub)
                    ' The help menu is found by its text, including the &H mnemonic marker.
                    Dim Help = F.FrmMain.C1MainMenu1.Items.OfType(Of ToolStripMenuItem).First(Function(m) m.Text = "帮助(&H)")
                    Help.DropDownItems.Cast(Of ToolStripItem).First(Function(x) x.Text.StartsWith("关于")).PerformClick()
                    ' The expected title is the main window text before its first '-', trimmed.
                    Assert.Equal(F.FrmMdi.Text.Split("-"c)(0).Trim, Title)
                End Sub)
    End Sub
End Class
