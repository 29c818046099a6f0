Imports fentalix

' The recruitment jobs: plans and the talent pool in Frm人事报表, interview, selection and hiring dialogs.
Public Class RecruitmentTests
    ''' <summary>
    ''' Raises the protected OnDoubleClick through reflection, as a user double-click would. In
    ''' Frm选择招聘计划 this picks the current row.
    ''' </summary>
    Private Shared Sub Dbl(ByVal c As Control)
        GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, New Object() {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Clicks every direct child Button captioned "..." inside c. The lookup it opens must already
    ''' have an OnShow handler.
    ''' </summary>
    Private Shared Sub Modal(ByVal c As Control)
        For Each b As Control In c.Controls
            If TypeOf b Is Button AndAlso b.Text = "..." Then CType(b, Button).PerformClick()
        Next
    End Sub

    ' Completing a plan in 人才录用 moves the hired candidate into 人事档案, not the one not hired; an empty
    ' 录用部门 is refused first.
    <Fact>
    Public Sub CompletePlanMovesHiresToPersonnel_RefusesEmptyDepartment()
        Gui.Run(Sub()
                    Assert.True(Gui.Login())
                    Gui.Sql("INSERT INTO 招聘计划(计划编号,计划名称) VALUES ('JH01','春季招聘')")
                    Gui.Sql("INSERT INTO 待聘岗位(计划编号,待聘岗位,招聘人数) VALUES ('JH01','职员',2)")
                    ' 人才储备ID 1 and 2 in 招聘面试 refer to T1 and T2 by insert order.
                    Gui.Sql("INSERT INTO 人才储备(人才编号,姓名,性别,出生年月) VALUES ('T1','王一','男',#1995-03-04#),('T2','赵二','女',#1996-05-06#)")
                    ' Both candidates passed selection into 财务部. Only T1 (True) is flagged as
                    ' hired, T2 (False) is not.
                    Gui.Sql("INSERT INTO 招聘面试(计划编号,待聘岗位,人才储备ID,甄选日期,甄选结果,甄选面试人,甄选意见,录用日期,录用部门,录用岗位,人员类别,是否录用) VALUES ('JH01','职员',1,#2024-03-01#,'通过','甲','好',#2024-03-10#,'财务部','职员','正式员工',True),('JH01','职员',2,#2024-03-01#,'通过','甲','好',#2024-03-10#,'财务部','职员','正式员工',False)")
                    ' Starts at -1 so the assert of 0 fails if the handler never reaches this
                    ' step.
                    Dim Before As Long = -1
                    Gui.OnShow(Of Frm人才录用)(Sub(f) PersonnelTests.Later(f, Sub()
                                                                            Gui.OnShow(Of Frm选择招聘计划)(Sub(s) PersonnelTests.Later(s, Sub()
                                                                                                                                     s.C1FlexGrid1.Row = 1
                                                                                                                                     Dbl(s.C1FlexGrid1)
                                                                                                                                 End Sub))
                                                                            Modal(f.计划编号)
                                                                            f.待聘岗位.SelectedIndex = 0
                                                                            f.C1FlexGrid1.Row = 1
                                                                            ' With 录用部门 empty, checking 完成计划 must be refused, so
                                                                            ' nothing is moved yet and Before reads 0.
                                                                            f.录用部门.Value = ""
                                                                            f.完成计划.Checked = True
                                                                            Before = CLng(Gui.Sql("SELECT COUNT(*) FROM 人事档案"))
                                                                            ' Unchecking and checking again applies 完成计划 now
                                                                            ' that a department is set.
                                                                            f.完成计划.Checked = False
                                                                            f.录用部门.Value = "财务部"
                                                                            f.完成计划.Checked = True
                                                                            f.Close()
                                                                        End Sub))
                    ' Finds the 人才录用 control anywhere in FrmMain and clicks it, which shows the
                    ' form and runs the handler.
                    Gui.Click(fentalix.My.MyProject.Forms.FrmMain.Controls.Find("人才录用", True)(0))
                    Assert.Equal(0L, Before)
                    ' The new 职员代码 is "N" followed by the 人才编号, so T1 becomes NT1.
                    Assert.Equal("NT1", Gui.Sql("SELECT 职员代码 FROM 人事档案 WHERE 部门='财务部'"))
                    ' Only the hired candidate is moved, so 人事档案 holds one row.
                    Assert.Equal(1L, CLng(Gui.Sql("SELECT COUNT(*) FROM 人事档案")))
                    Assert.True(CBool(Gui.Sql("SELECT 完成计划 FROM 招聘计划 WHERE 计划编号='JH01'")))
                End Sub)
    End Sub
    ' Leaves the per-row box c as the user does, so its text goes into the selected candidate's row.
    Private Shared Sub Leave(ByVal c As Control, ByVal Text As String)
        ' Setting Text from code does not leave the box. OnLostFocus is raised through reflection
        ' because that is when the form copies the value into the selected grid row.
        c.Text = Text
        GetType(Control).GetMethod("OnLostFocus", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, New Object() {EventArgs.Empty})
    End Sub

    ' Picks plan 1 in Frm选择招聘计划 through the form's 计划编号 "..." button, then its first post.
    Private Shared Sub PickPlan(ByVal Plan As Control, ByVal Post As ComboBox)
        ' Registered before Modal opens the lookup. It picks row 1, the first plan, by
        ' double-click.
        Gui.OnShow(Of Frm选择招聘计划)(Sub(s)
                                          s.C1FlexGrid1.Row = 1
                                          Dbl(s.C1FlexGrid1)
                                      End Sub)
        Modal(Plan)
        ' Index 0 is the first post of the chosen plan, here 职员.
        Post.SelectedIndex = 0
    End Sub

    ' A plan with the post 职员 and the candidates T1 and T2 in 人才储备, both passed at the first interview
    ' with the 甄选结果 Stage (none when Nothing).
    Private Shared Sub Seed(ByVal Stage As String)
        Assert.True(Gui.Login())
        Gui.Sql("INSERT INTO 招聘计划(计划编号,计划名称) VALUES ('JH01','春季招聘')")
        Gui.Sql("INSERT INTO 待聘岗位(计划编号,待聘岗位,招聘人数) VALUES ('JH01','职员',2)")
        Gui.Sql("INSERT INTO 人才储备(人才编号,姓名,性别,出生年月,应聘岗位) VALUES ('T1','王一','男',#1995-03-04#,'职员'),('T2','赵二','女',#1996-05-06#,'职员')")
        ' Each ? is bound in order, so Stage fills 甄选结果 of both rows.
        If Stage IsNot Nothing Then Gui.Sql("INSERT INTO 招聘面试(计划编号,待聘岗位,人才储备ID,初试日期,初试结果,甄选日期,甄选结果,甄选面试人,甄选意见) VALUES ('JH01','职员',1,#2024-03-01#,'通过',#2024-03-05#,?,'',''),('JH01','职员',2,#2024-03-01#,'通过',#2024-03-05#,?,'','')", Stage, Stage)
    End Sub

    ' Two plans with posts; a taken 计划编号 is refused; one plan renamed, one deleted.
    <Fact>
    Public Sub PlansAddEditDelete_RefusesTakenNumber()
        Gui.Run(Sub()
                    Assert.True(Gui.Login())
                    Dim L = PersonnelTests.Open("招聘计划")
                    ' The third JH01 repeats a taken number and must be refused. The dialog then
                    ' stays open, and the handler closes it.
                    For Each No In {"JH01", "JH02", "JH01"}
                        Dim N As String = No
                        Gui.OnShow(Of Frm招聘计划)(Sub(f)
                                                       f.计划编号.Text = N : f.计划名称.Text = "计划" & N : f.招聘方式.Text = "网络招聘"
                                                       ' Each BtnAdd appends a post row, giving rows 1 and
                                                       ' 2 for 职员 and 会计.
                                                       f.BtnAdd.PerformClick() : f.BtnAdd.PerformClick()
                                                       f.C1FlexGrid1(1, "待聘岗位") = "职员" : f.C1FlexGrid1(2, "待聘岗位") = "会计"
                                                       f.BtnOK.PerformClick()
                                                       If f.Visible Then f.Close()
                                                   End Sub)
                        L.新增.PerformClick()
                    Next
                    Assert.Equal(2L, CLng(Gui.Sql("SELECT COUNT(*) FROM 招聘计划")))
                    ' Two plans with two posts each.
                    Assert.Equal(4L, CLng(Gui.Sql("SELECT COUNT(*) FROM 待聘岗位")))
                    L.C1FlexGrid1.Row = 1
                    Gui.OnShow(Of Frm招聘计划)(Sub(f)
                                                   ' The plan's number changes from JH01 to JH03, so
                                                   ' its posts must follow it.
                                                   f.计划名称.Text = "秋季招聘" : f.计划编号.Text = "JH03"
                                                   f.BtnOK.PerformClick()
                                               End Sub)
                    L.修改.PerformClick()
                    Assert.Equal("秋季招聘", Gui.Sql("SELECT 计划名称 FROM 招聘计划 WHERE 计划编号='JH03'"))
                    ' A changed number takes the plan's posts along.
                    Assert.Equal(2L, CLng(Gui.Sql("SELECT COUNT(*) FROM 待聘岗位 WHERE 计划编号='JH03'")))
                    Assert.Equal(4L, CLng(Gui.Sql("SELECT COUNT(*) FROM 待聘岗位")))
                    ' Row 2 is the second plan, the one deleted.
                    L.C1FlexGrid1.Row = 2
                    L.删除.PerformClick()
                    Assert.Equal(1L, CLng(Gui.Sql("SELECT COUNT(*) FROM 招聘计划")))
                End Sub)
    End Sub

    ' Two people in the talent pool, one edited and one deleted; a missing 性别 is refused.
    <Fact>
    Public Sub TalentPoolAddEditDelete_RefusesMissingField()
        Gui.Run(Sub()
                    Assert.True(Gui.Login())
                    Dim L = PersonnelTests.Open("人才储备")
                    For Each No In {"T1", "T2", "T3"}
                        Dim N As String = No
                        Gui.OnShow(Of Frm人才信息)(Sub(f)
                                                       ' T3 gets an empty 性别, which must be refused,
                                                       ' leaving two people.
                                                       f.人才编号.Text = N : f.姓名.Text = "人" & N : f.性别.Text = If(N = "T3", "", "男")
                                                       f.婚姻状况.Text = "未婚" : f.民族.Text = "汉族" : f.健康状况.Text = "良好" : f.政治面貌.Text = "群众" : f.籍贯.Text = "上海" : f.岗位.Text = "职员"
                                                       f.BtnOK.PerformClick()
                                                       If f.Visible Then f.Close()
                                                   End Sub)
                        L.新增.PerformClick()
                    Next
                    Assert.Equal(2L, CLng(Gui.Sql("SELECT COUNT(*) FROM 人才储备")))
                    L.C1FlexGrid1.Row = 2
                    Gui.OnShow(Of Frm人才信息)(Sub(f)
                                                   f.学历.Text = "本科"
                                                   f.BtnOK.PerformClick()
                                               End Sub)
                    L.修改.PerformClick()
                    ' Grid row 2 is view index 1, so the edited person's 人才编号 is taken from
                    ' Dv1(1).
                    Assert.Equal("本科", Gui.Sql("SELECT 学历 FROM 人才储备 WHERE 人才编号=?", L.Dv1(1)("人才编号")))
                    L.C1FlexGrid1.Row = 1
                    L.删除.PerformClick()
                    ' Both the list view and the table drop to one person.
                    Assert.Equal(1, L.Dv1.Count)
                    Assert.Equal(1L, CLng(Gui.Sql("SELECT COUNT(*) FROM 人才储备")))
                End Sub)
    End Sub

    ' Both candidates added to the post from the pool and passed at the first interview.
    <Fact>
    Public Sub InterviewTwoCandidates()
        Gui.Run(Sub()
                    Seed(Nothing)
                    Gui.OnShow(Of Frm招聘面试)(Sub(f)
                                                   PickPlan(f.计划编号, f.待聘岗位)
                                                   Gui.OnShow(Of Frm面试人员选择)(Sub(s)
                                                                                     ' Selects every candidate in the pool, here T1 and
                                                                                     ' T2, and adds them to the post.
                                                                                     s.BtnAllSel.PerformClick()
                                                                                     s.BtnOK.PerformClick()
                                                                                 End Sub)
                                                   f.BtnAdd.PerformClick()
                                                   ' Grid rows 1 and 2 are the two candidates just
                                                   ' added.
                                                   For r As Integer = 1 To 2
                                                       f.C1FlexGrid1.Row = r
                                                       Leave(f.初试结果, "通过")
                                                   Next
                                                   f.BtnOK.PerformClick()
                                               End Sub)
                    Gui.Click(fentalix.My.MyProject.Forms.FrmMain.Controls.Find("招聘面试", True)(0))
                    Assert.Equal(2L, CLng(Gui.Sql("SELECT COUNT(*) FROM 招聘面试 WHERE 计划编号='JH01' AND 初试结果='通过'")))
                End Sub)
    End Sub

    ' The candidates who passed the first interview (甄选 columns still NULL) are passed at the selection;
    ' each selected row shows its own empty result, not the previous row's.
    <Fact>
    Public Sub SelectionOfThePassedCandidates()
        Gui.Run(Sub()
                    Seed(Nothing)
                    ' The 甄选 columns are left out, so they stay NULL.
                    Gui.Sql("INSERT INTO 招聘面试(计划编号,待聘岗位,人才储备ID,初试日期,初试结果,初试面试人,初试意见) VALUES ('JH01','职员',1,#2024-03-01#,'通过','',''),('JH01','职员',2,#2024-03-01#,'通过','','')")
                    Gui.OnShow(Of Frm招聘甄选)(Sub(f)
                                                   PickPlan(f.计划编号, f.待聘岗位)
                                                   For r As Integer = 1 To f.C1FlexGrid1.Rows.Count - 1
                                                       f.C1FlexGrid1.Row = r
                                                       ' Each row must show an empty 甄选结果 before its own
                                                       ' value is typed, not the text left from the
                                                       ' previous row.
                                                       Assert.Equal("", f.甄选结果.Text)
                                                       Leave(f.甄选结果, "通过")
                                                   Next
                                                   f.BtnOK.PerformClick()
                                               End Sub)
                    Gui.Click(fentalix.My.MyProject.Forms.FrmMain.Controls.Find("招聘甄选", True)(0))
                    Assert.Equal(2L, CLng(Gui.Sql("SELECT COUNT(*) FROM 招聘面试 WHERE 甄选结果='通过'")))
                End Sub)
    End Sub

    ' Of the two selected candidates one is hired into 财务部, the other not.
    <Fact>
    Public Sub HireOneOfTwo()
        Gui.Run(Sub()
                    Seed("通过")
                    ' A row whose 录用岗位 and 人员类别 are still empty in the database loads its 不录用 flag.
                    Gui.Sql("UPDATE 招聘面试 SET 录用岗位=NULL,人员类别=NULL")
                    Dim Loaded As Boolean
                    Gui.OnShow(Of Frm人才录用)(Sub(f)
                                                   PickPlan(f.计划编号, f.待聘岗位)
                                                   f.C1FlexGrid1.Row = 1
                                                   ' Loaded keeps the state loaded for row 1, asserted
                                                   ' after the form closes.
                                                   Loaded = f.不录用.Checked
                                                   ' Row 1 ends on 录用 after 不录用 was set.
                                                   f.不录用.Checked = True : f.录用.Checked = True
                                                   Leave(f.录用部门, "财务部")
                                                   f.C1FlexGrid1.Row = 2
                                                   ' Row 2 is marked as not hired.
                                                   f.不录用.Checked = True
                                                   f.BtnOK.PerformClick()
                                               End Sub)
                    Gui.Click(fentalix.My.MyProject.Forms.FrmMain.Controls.Find("人才录用", True)(0))
                    Assert.True(CBool(Gui.Sql("SELECT 是否录用 FROM 招聘面试 WHERE 人才储备ID=1")))
                    Assert.Equal("财务部", Gui.Sql("SELECT 录用部门 FROM 招聘面试 WHERE 人才储备ID=1"))
                    Assert.False(CBool(Gui.Sql("SELECT 是否录用 FROM 招聘面试 WHERE 人才储备ID=2")))
                    Assert.True(Loaded)
                End Sub)
    End Sub

    ' The recruitment topic bar opens 基础资料 on 招聘来源; two values added and saved.
    <Fact>
    Public Sub RecruitmentLookupListSaved()
        Gui.Run(Sub()
                    Assert.True(Gui.Login())
                    ' The table may already hold 招聘来源 values, so the assert compares against this
                    ' starting count.
                    Dim Before As Long = CLng(Gui.Sql("SELECT COUNT(*) FROM 基础资料 WHERE 选项卡='招聘来源'"))
                    Gui.OnShow(Of Frm基础资料)(Sub(f)
                                                   For Each v In {"校园", "猎头"}
                                                       f.新增.PerformClick()
                                                       ' 新增 appends a row, and the value goes into column 1
                                                       ' of the last row.
                                                       f.C1FlexGrid1(f.C1FlexGrid1.Rows.Count - 1, 1) = v
                                                   Next
                                                   f.保存.PerformClick()
                                                   f.Close()
                                               End Sub)
                    ' Opens Frm基础资料 through the 招聘菜单 link, reusing PersonnelToolsTests.Topic.
                    PersonnelToolsTests.Topic("招聘菜单", "招聘来源")
                    Assert.Equal(Before + 2, CLng(Gui.Sql("SELECT COUNT(*) FROM 基础资料 WHERE 选项卡='招聘来源'")))
                    ' 猎头 exists exactly once, so the save adds each value a single time.
                    Assert.Equal(1L, CLng(Gui.Sql("SELECT COUNT(*) FROM 基础资料 WHERE 选项卡='招聘来源' AND 项目值='猎头'")))
                End Sub)
    End Sub
End Class
