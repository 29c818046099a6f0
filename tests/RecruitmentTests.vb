Imports fentalix

' The recruitment jobs (R1-R7): plans and the talent pool in Frm人事报表, interview, selection and hiring dialogs.
Public Class RecruitmentTests
    Private Shared Sub Dbl(ByVal c As Control)
        GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, New Object() {EventArgs.Empty})
    End Sub

    Private Shared Sub Modal(ByVal c As Control)
        For Each b As Control In c.Controls
            If TypeOf b Is Button AndAlso b.Text = "..." Then CType(b, Button).PerformClick()
        Next
    End Sub

    ' R6: completing a plan in 人才录用 moves both hires into 人事档案; an empty 录用部门 is refused first.
    <Fact>
    Public Sub R6_CompletePlanMovesHiresToPersonnel_RefusesEmptyDepartment()
        Gui.Run(Sub()
                    Assert.True(Gui.Login())
                    Gui.Sql("INSERT INTO 招聘计划(计划编号,计划名称) VALUES ('JH01','春季招聘')")
                    Gui.Sql("INSERT INTO 待聘岗位(计划编号,待聘岗位,招聘人数) VALUES ('JH01','职员',2)")
                    Gui.Sql("INSERT INTO 人才储备(人才编号,姓名,性别,出生年月) VALUES ('T1','王一','男',#1995-03-04#),('T2','赵二','女',#1996-05-06#)")
                    Gui.Sql("INSERT INTO 招聘面试(计划编号,待聘岗位,人才储备ID,甄选日期,甄选结果,甄选面试人,甄选意见,录用日期,录用部门,录用岗位,人员类别,是否录用) VALUES ('JH01','职员',1,#2024-03-01#,'通过','甲','好',#2024-03-10#,'财务部','职员','正式员工',True),('JH01','职员',2,#2024-03-01#,'通过','甲','好',#2024-03-10#,'财务部','职员','正式员工',True)")
                    Dim Before As Long = -1
                    Gui.OnShow(Of Frm人才录用)(Sub(f) PersonnelTests.Later(f, Sub()
                                                                            Gui.OnShow(Of Frm选择招聘计划)(Sub(s) PersonnelTests.Later(s, Sub()
                                                                                                                                     s.C1FlexGrid1.Row = 1
                                                                                                                                     Dbl(s.C1FlexGrid1)
                                                                                                                                 End Sub))
                                                                            Modal(f.计划编号)
                                                                            f.待聘岗位.SelectedIndex = 0
                                                                            f.C1FlexGrid1.Row = 1
                                                                            f.录用部门.Value = ""
                                                                            f.完成计划.Checked = True
                                                                            Before = CLng(Gui.Sql("SELECT COUNT(*) FROM 人事档案"))
                                                                            f.完成计划.Checked = False
                                                                            f.录用部门.Value = "财务部"
                                                                            f.完成计划.Checked = True
                                                                            f.Close()
                                                                        End Sub))
                    Gui.Click(fentalix.My.MyProject.Forms.FrmMain.Controls.Find("人才录用", True)(0))
                    Assert.Equal(0L, Before)
                    Assert.Equal(2L, CLng(Gui.Sql("SELECT COUNT(*) FROM 人事档案 WHERE 职员代码 IN ('NT1','NT2') AND 部门='财务部'")))
                    Assert.True(CBool(Gui.Sql("SELECT 完成计划 FROM 招聘计划 WHERE 计划编号='JH01'")))
                End Sub)
    End Sub
End Class
