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
End Class
