' The program's Jet-only SQL on the account file, through the jobs that send it.
Public Class JetTests
    ' 计件工资: only the current period's rows, bounded by #date# literals against stored dates.
    <Fact>
    Public Sub PieceWorkOfTheCurrentPeriodOnly()
        Gui.Run(Sub()
                    Assert.True(Gui.Login())
                    ' first is day one of today's month, which the test takes as the current
                    ' period.
                    Dim first As New Date(Date.Today.Year, Date.Today.Month, 1)
                    Gui.Sql("INSERT INTO 人事档案(职员代码,职员姓名) VALUES ('001','张三')")
                    ' Four dates straddle the period: the day before it, its first day, its last
                    ' day and the first day of the next month. For a 30-day month
                    ' first.AddMonths(1).AddDays(-1) is the 30th. Only the middle two lie inside
                    ' the period.
                    For Each d As Date In {first.AddDays(-1), first, first.AddMonths(1).AddDays(-1), first.AddMonths(1)}
                        ' The date goes in as a parameter, so the column holds real dates for the
                        ' window's #date# bounds to compare against; each row relies on the person
                        ' inserted above getting ID 1.
                        Gui.Sql("INSERT INTO 计件工资(人事档案ID,计件日期) VALUES (1,?)", d)
                    Next
                    Dim Forms = fentalix.My.MyProject.Forms
                    Gui.Click(Forms.FrmMain.计件工资)
                    Forms.Frm工资录入.刷新.PerformClick()
                    ' Rows.Count includes the header row, so minus one gives the data rows: 2
                    ' expected, the period's first and last day.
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
                    ' No is queued before Close so that the question asked on closing the entry
                    ' window gets an answer.
                    Gui.Answers.Enqueue(DialogResult.No) : Forms.Frm工资录入.Close()
                    ' The asserted count of 4 is taken over the whole report grid, header row
                    ' included.
                    Assert.Equal(4, ReportTests.Open("工资发放表").C1FlexGrid1.Rows.Count)
                End Sub)
    End Sub

    ' 导入 (INSERT … SELECT ?,…): the imported dates are stored as dates, as the record window stores them.
    <Fact>
    Public Sub ImportedDatesAreStoredAsDates()
        Gui.Run(Sub()
                    ' A random name in the temp folder keeps runs from sharing a file; the .xls
                    ' extension is added by hand.
                    Dim File As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName() & ".xls")
                    ' The path is handed over before 导出, so the export writes to this file.
                    Gui.OnFile(File)
                    PersonnelToolsTests.TwoPeople().导出.PerformClick()
                    Assert.True(Gui.Login())
                    PersonnelToolsTests.Import(PersonnelTests.Open("人事档案"), File)
                    ' #1990-05-01# is a Jet date literal, so both people are counted only if 出生年月
                    ' holds date values that compare equal to it, not text.
                    Assert.Equal(2L, CLng(Gui.Sql("SELECT COUNT(*) FROM 人事档案 WHERE 出生年月=#1990-05-01#")))
                End Sub)
    End Sub

    ' 人事提醒: formulas with Jet's date functions are accepted and count the matching people.
    <Fact>
    Public Sub RemindersWithJetDateFunctions()
        Gui.Run(Sub()
                    Assert.True(Gui.Login())
                    ' 001 was born 30 years ago today and has a contract ending in 20 days; 002
                    ' was born 50 and a half years ago and its contract ends in 40 days. Each
                    ' formula below should match one person: birth month this month → 001,
                    ' Year<1980 → only 002 can qualify as the older one, contract within 30 days →
                    ' 001, over 40 years old with code 002 → 002.
                    Gui.Sql("INSERT INTO 人事档案(职员代码,出生年月,合同到期日) VALUES ('001',?,?),('002',?,?)", Date.Today.AddYears(-30), Date.Today.AddDays(20), Date.Today.AddMonths(-6).AddYears(-50), Date.Today.AddDays(40))
                    Dim Counts As New List(Of String)
                    ' BeginInvoke posts the loop to the UI message queue, so it runs once the
                    ' reminder window is up, not inside its showing.
                    Gui.OnShow(Of fentalix.Frm人事提醒)(Sub(r) r.BeginInvoke(Sub()
                                                                               For Each p As String In {"Month(出生年月)=Month(Date())", "Year(出生年月)<1980", "合同到期日<=DateAdd('d',30,Date())", "DateDiff('yyyy',出生年月,Now())>40 And 职员代码 & 'x'='002x'"}
                                                                                   ' A new sub-dialog handler is registered on every
                                                                                   ' pass, before BtnAdd opens the dialog, so each
                                                                                   ' dialog gets this pass's formula as name and
                                                                                   ' formula.
                                                                                   Gui.OnShow(Of fentalix.Frm人事提醒_子项)(Sub(s)
                                                                                                                            s.ItemName.Text = p : s.ItemFormual.Text = p
                                                                                                                            s.BtnOK.PerformClick()
                                                                                                                        End Sub)
                                                                                   r.BtnAdd.PerformClick()
                                                                                   ' The new node sits under the first root node, keyed
                                                                                   ' by the formula text; its caption ends with the
                                                                                   ' count of matching people, expected to be 1 each
                                                                                   ' time.
                                                                                   Counts.Add(r.TreeView1.Nodes(0).Nodes(p).Text)
                                                                               Next
                                                                               r.Close()
                                                                           End Sub))
                    Gui.Click(fentalix.My.MyProject.Forms.FrmMain.人事提醒)
                    Assert.Equal({"Month(出生年月)=Month(Date()) 1 人", "Year(出生年月)<1980 1 人", "合同到期日<=DateAdd('d',30,Date()) 1 人", "DateDiff('yyyy',出生年月,Now())>40 And 职员代码 & 'x'='002x' 1 人"}, Counts)
                End Sub)
    End Sub
End Class
