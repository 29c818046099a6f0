' The program's Jet-only SQL on the account file, through the jobs that send it.
Public Class JetTests
    ' 计件工资: only the current period's rows, bounded by #date# literals against stored dates.
    <Fact>
    Public Sub PieceWorkOfTheCurrentPeriodOnly()
        Gui.Run(Sub()
                    Assert.True(Gui.Login())
                    Dim first As New Date(Date.Today.Year, Date.Today.Month, 1)
                    Gui.Sql("INSERT INTO 人事档案(职员代码,职员姓名) VALUES ('001','张三')")
                    For Each d As Date In {first.AddDays(-1), first, first.AddMonths(1).AddDays(-1), first.AddMonths(1)}
                        Gui.Sql("INSERT INTO 计件工资(人事档案ID,计件日期) VALUES (1,?)", d)
                    Next
                    Dim Forms = fentalix.My.MyProject.Forms
                    Gui.Click(Forms.FrmMain.计件工资)
                    Forms.Frm工资录入.刷新.PerformClick()
                    Assert.Equal(2, Forms.Frm工资录入.C1FlexGrid1.Rows.Count - 1)
                End Sub)
    End Sub

    ' Yes/No: 不参与工资核算 left unticked in 新增 is stored as False, so the people are paid in 工资录入 and 工资发放表.
    <Fact>
    Public Sub NewPeopleWithYesNoLeftEmptyArePaid()
        Gui.Run(Sub()
                    Dim L = PersonnelToolsTests.TwoPeople()
                    Dim Forms = fentalix.My.MyProject.Forms
                    Gui.Click(Forms.FrmMain.工资录入)
                    Assert.Equal(2, Forms.Frm工资录入.C1FlexGrid1.Rows.Count - 1)
                    Gui.Answers.Enqueue(DialogResult.No) : Forms.Frm工资录入.Close()
                    Assert.Equal(4, ReportTests.Open("工资发放表").C1FlexGrid1.Rows.Count)
                End Sub)
    End Sub

    ' 导入 (INSERT … SELECT ?,…): the imported dates are stored as dates, as the record window stores them.
    <Fact>
    Public Sub ImportedDatesAreStoredAsDates()
        Gui.Run(Sub()
                    Dim File As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName() & ".xls")
                    Gui.OnFile(File)
                    PersonnelToolsTests.TwoPeople().导出.PerformClick()
                    Assert.True(Gui.Login())
                    PersonnelToolsTests.Import(PersonnelTests.Open("人事档案"), File)
                    Assert.Equal(2L, CLng(Gui.Sql("SELECT COUNT(*) FROM 人事档案 WHERE 出生年月=#1990-05-01#")))
                End Sub)
    End Sub
End Class
