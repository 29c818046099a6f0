' The program's Jet-only SQL on the account file, through the jobs that send it.
Public Class JetTests
    ' 人事项目: a custom date field is added (ALTER TABLE … ADD COLUMN … DATE) and dropped (ALTER TABLE … DROP x).
    <Fact>
    Public Sub CustomFieldIsAddedAndDropped()
        Gui.Run(Sub()
                    Assert.True(Gui.Login())
                    Dim added As Object = Nothing
                    Gui.OnShow(Of fentalix.Frm人事项目)(
                        Sub(f) f.BeginInvoke(Sub()
                                                 Gui.OnShow(Of fentalix.Frm人事项目_子项)(Sub(s)
                                                                                         s.CmbName.Text = "入党日期"
                                                                                         s.CmbLx.Text = "日期"
                                                                                         s.BtnOK.PerformClick()
                                                                                     End Sub)
                                                 f.BtnNew.PerformClick()
                                                 StandInJobTests.Sql("UPDATE 人事档案 SET 入党日期=?", New Date(2020, 5, 1))
                                                 added = StandInJobTests.Sql("SELECT COUNT(入党日期) FROM 人事档案")
                                                 f.C1FlexGrid1.Row = f.C1FlexGrid1.FindRow("入党日期", 1, 0, True, True, False)
                                                 f.BtnDelete.PerformClick()
                                                 f.Close()
                                             End Sub))
                    StandInJobTests.Sql("INSERT INTO 人事档案(职员代码,职员姓名) VALUES ('001','张三')")
                    StandInJobTests.ClickTopic(fentalix.My.MyProject.Forms.FrmMain.人事管理, "人事项目")
                    Assert.Equal(1, added)
                    Assert.Equal(0, StandInJobTests.Sql("SELECT COUNT(*) FROM 列属性 WHERE 列名='入党日期'"))
                    Assert.ThrowsAny(Of Exception)(Function() StandInJobTests.Sql("SELECT 入党日期 FROM 人事档案"))
                End Sub)
    End Sub

    ' 计件工资 lists the piece work of the current period: #date# bounds (first and last day, zh-CN text) against stored dates.
    <Fact>
    Public Sub PieceWorkOfTheCurrentPeriodOnly()
        Gui.Run(Sub()
                    Assert.True(Gui.Login())
                    Dim first As New Date(Date.Today.Year, Date.Today.Month, 1)
                    StandInJobTests.Sql("INSERT INTO 人事档案(职员代码,职员姓名) VALUES ('001','张三')")
                    For Each d As Date In {first.AddDays(-1), first, first.AddMonths(1).AddDays(-1), first.AddMonths(1)}
                        StandInJobTests.Sql("INSERT INTO 计件工资(人事档案ID,计件日期) VALUES (1,?)", d)
                    Next
                    Dim Forms = fentalix.My.MyProject.Forms
                    StandInJobTests.Click(Forms.FrmMain.计件工资)
                    Forms.Frm工资录入.刷新.PerformClick()
                    Assert.Equal(2, Forms.Frm工资录入.C1FlexGrid1.Rows.Count - 1)
                End Sub)
    End Sub
End Class
