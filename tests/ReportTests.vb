Imports fentalix

' The eight payroll reports of Frm工资报表, opened from FrmMain's 工资报表 links.
Public Class ReportTests
    ' Clicks the link of that text on one of FrmMain's topic bars.
    Friend Shared Sub Link(ByVal Bar As Control, ByVal Text As String)
        Dim l As LinkLabel = Bar.Controls.OfType(Of LinkLabel).First(Function(x) x.Text = Text)
        GetType(LinkLabel).GetMethod("OnLinkClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(l, New Object() {New LinkLabelLinkClickedEventArgs(l.Links(0))})
    End Sub

    ' The stored month (2026.12) of the current period moved by k months.
    Friend Shared Function Period(ByVal k As Integer) As Double
        Return Double.Parse(Format(CDate(fentalix.My.MyProject.Forms.FrmMdi.当前期间.Text).AddMonths(k), "yyyy.MM"), Globalization.CultureInfo.InvariantCulture)
    End Function

    ' Three employees in two departments (王五 without e-mail), paid this period; 张三 and 李四 also last period.
    Friend Shared Sub Staff()
        Gui.Sql("INSERT INTO 人事档案 (职员代码,职员姓名,部门,人员类别,性别,出生年月,入职日期,电子邮件) VALUES ('001','张三','财务部','正式员工','男',?,?,'zs@example.com')," &
                "('002','李四','财务部','试用员工','女',?,?,'ls@example.com'),('003','王五','生产部','正式员工','男',?,?,'')",
                Date.Today.AddYears(-46), Date.Today.AddYears(-16), Date.Today.AddYears(-28), Date.Today.AddMonths(-18), Date.Today.AddYears(-36), Date.Today.AddYears(-8))
        Gui.Sql("INSERT INTO 工资表 (月份,人事档案ID,基本工资,实发工资) VALUES (?,1,5000,6300),(?,2,3000,3600),(?,3,2800,4250),(?,1,5000,6100),(?,2,3000,3500)",
                Period(0), Period(0), Period(0), Period(-1), Period(-1))
    End Sub

    ' Opens a report through its link, in a fresh window (an open one only changes its title).
    Friend Shared Function Open(ByVal Name As String) As Frm工资报表
        For Each f As Form In Application.OpenForms
            If TypeOf f Is Frm工资报表 Then f.Close() : Exit For
        Next
        Link(fentalix.My.MyProject.Forms.FrmMain.工资菜单, Name)
        Application.DoEvents()
        Return fentalix.My.MyProject.Forms.Frm工资报表
    End Function

    ' The values of a column in the grid rows whose key column holds KeyValue, joined by ",".
    Private Shared Function Values(ByVal F As Frm工资报表, ByVal Key As String, ByVal KeyValue As String, ByVal Col As String) As String
        Dim L As New List(Of String)
        For r As Integer = 1 To F.C1FlexGrid1.Rows.Count - 1
            If F.C1FlexGrid1.Rows(r)(Key).ToString = KeyValue Then L.Add(F.C1FlexGrid1.Rows(r)(Col).ToString)
        Next
        Return String.Join(",", L)
    End Function

    ' The payslips of this period, e-mailed to each employee with an address.
    <Fact>
    Public Sub PayslipsAreMailedToEachAddress()
        Gui.Run(Sub()
                    Assert.True(Gui.Login())
                    Staff()
                    Dim F = Open("工资条")
                    Assert.Equal(4, F.C1FlexGrid1.Rows.Count)
                    Assert.Equal("6300", Values(F, "职员姓名", "张三", "实发工资"))
                    Dim Smtp = Process.Start(New ProcessStartInfo("python3", "-u -W ignore -m smtpd -n -c DebuggingServer 127.0.0.1:2624") With {.UseShellExecute = False, .RedirectStandardOutput = True})
                    Threading.Thread.Sleep(1500)
                    Gui.OnShow(Of Frm工资条邮件)(Sub(m)
                                                m.发件人.Text = "hr@example.com" : m.邮件主题.Text = "工资条" : m.邮件服务器.Text = "127.0.0.1" : m.端口.Text = "2624"
                                                m.账号.Text = "hr" : m.密码.Text = "x" : m.邮件项目.SelectedIndex = m.邮件项目.FindStringExact("电子邮件")
                                                m.BtnOK.PerformClick()
                                            End Sub)
                    F.邮件.PerformClick()
                    Threading.Thread.Sleep(500)
                    Smtp.Kill()
                    Dim Out As String = Smtp.StandardOutput.ReadToEnd
                    Assert.Contains("zs@example.com", Out)
                    Assert.Contains("ls@example.com", Out)
                    ' The subject arrives in UTF-8 (with the zh_CN.UTF-8 locale; US-ASCII turns it to "???").
                    Assert.Contains("Subject: =?utf-8?B?" & Convert.ToBase64String(Text.Encoding.UTF8.GetBytes("工资条")) & "?=", Out)
                    Assert.Equal("127.0.0.1", Gui.Sql("SELECT 邮件服务器 FROM 工资条邮件"))
                End Sub)
    End Sub

    ' The 合计 row, the 小计 row after each department, and the preview then printed to the PDF printer.
    <Fact>
    Public Sub PayrollSheetTotalsSubtotalsAndPrint()
        Gui.Run(Sub()
                    Assert.True(Gui.Login())
                    Staff()
                    Dim F = Open("工资发放表")
                    Assert.Equal("14150", Values(F, "部门", "合  计", "实发工资"))
                    F.按部门汇总.PerformClick()
                    Assert.Equal(True, Gui.Sql("SELECT 按部门汇总 FROM 工资设置"))
                    Assert.Equal("9900,4250", Values(F, "部门", "小  计", "实发工资"))
                    Dim Jobs = Function() Process.Start(New ProcessStartInfo("lpstat", "-W all -o") With {.UseShellExecute = False, .RedirectStandardOutput = True}).StandardOutput.ReadToEnd.Split(vbLf).Length
                    Dim Before As Integer = Jobs(), Pages As String = ""
                    Gui.OnShow(Of Frm打印预览)(Sub(p)
                                              Application.DoEvents()
                                              Pages = p.PageCount.Text
                                              Gui.OnCommon(Sub(d) d.AcceptButton.PerformClick())
                                              p.BtnOK.PerformClick()
                                          End Sub)
                    F.预览.PerformClick()
                    ' Its eleven columns are paged across two pages.
                    Assert.Equal("2", Pages)
                    Assert.Equal(Before + 1, Jobs())
                End Sub)
    End Sub

    ' One row per department with its head count and sums, and the 合  计 row.
    <Fact>
    Public Sub SummaryByDepartment()
        Gui.Run(Sub()
                    Assert.True(Gui.Login())
                    Staff()
                    Dim F = Open("工资汇总表")
                    Assert.Equal("2", Values(F, "汇总关键字", "财务部", "人数"))
                    Assert.Equal("9900", Values(F, "汇总关键字", "财务部", "实发工资"))
                    Assert.Equal("3", Values(F, "汇总关键字", "合  计", "人数"))
                    Gui.OnCommon(Sub(d) d.AcceptButton.PerformClick())
                    F.页面设置.PerformClick()
                    Assert.Equal(1L, CLng(Gui.Sql("SELECT COUNT(*) FROM 页面设置 WHERE 所属窗体='工资汇总表'")))
                End Sub)
    End Sub

    ' A row per month of the range and 合  计; 项目 turns it into a row per item.
    <Fact>
    Public Sub StatisticsByMonthAndByItem()
        Gui.Run(Sub()
                    Assert.True(Gui.Login())
                    Staff()
                    Dim F = Open("工资统计表")
                    F.工资报表_起始月份.Value = F.工资报表_起始月份.Value.AddMonths(-1)
                    Assert.Equal(4, F.C1FlexGrid1.Rows.Count)
                    Assert.Equal("23750", Values(F, "月份", "合  计", "实发工资"))
                    F.项目.PerformClick()
                    Assert.False(F.月份.Checked)
                    Assert.Equal("23750", Values(F, "项目", "实发工资", "合  计"))
                End Sub)
    End Sub

    ' Without notes the settings open; the notes entered there split each department's pay.
    <Fact>
    Public Sub CashNotesSetThenSplit()
        Gui.Run(Sub()
                    Assert.True(Gui.Login())
                    Staff()
                    Gui.OnShow(Of Form)(Sub(s)
                                            Dim T As DataTable = s.Controls.OfType(Of DataGridView).First.DataSource
                                            T.Rows.Add("百元", 100, "实发工资") : T.Rows.Add("五十元", 50, "实发工资") : T.Rows.Add("十元", 10, "实发工资")
                                            s.Controls.OfType(Of Button).First.PerformClick()
                                        End Sub)
                    Dim F = Open("工资配款表")
                    Assert.Equal(3, Gui.Sql("SELECT Count(*) FROM 现金面额"))
                    Assert.Equal("42", Values(F, "部门", "生产部", "百元"))
                    Assert.Equal("1", Values(F, "部门", "生产部", "五十元"))
                    Assert.Equal("0", Values(F, "部门", "生产部", "余额"))
                    Assert.Equal("99", Values(F, "部门", "财务部", "百元"))
                End Sub)
    End Sub

    ' The bank list, filtered, and its file built from the chosen columns.
    <Fact>
    Public Sub BankListAndBankFile()
        Gui.Run(Sub()
                    Assert.True(Gui.Login())
                    Staff()
                    Dim F = Open("银行代发表")
                    Assert.Equal(4, F.C1FlexGrid1.Rows.Count)
                    Gui.OnShow(Of Frm过滤)(Sub(d)
                                             d.c0.Text = "部门" : d.c2.Text = "等于" : d.c3.Text = "财务部"
                                             d.BtnOK.PerformClick()
                                         End Sub)
                    F.过滤.PerformClick()
                    Assert.Equal(3, F.C1FlexGrid1.Rows.Count)
                    Dim Text As String = ""
                    Gui.OnShow(Of Frm银行文件格式)(Sub(b)
                                                 b.列数.Value = 2
                                                 b.项目.Text = "职员姓名"
                                                 b.TabControl1.SelectedIndex = 1
                                                 b.项目.Text = "实发工资"
                                                 b.分隔符.Text = "逗号"
                                                 b.BtnPreview.PerformClick()
                                                 Text = b.RichTextBox1.Text
                                                 b.BtnOK.PerformClick()
                                             End Sub)
                    F.设置.PerformClick()
                    Assert.Contains("张三,6,300.00", Text)
                    Assert.Contains("李四,3,600.00", Text)
                    Assert.DoesNotContain("王五", Text)
                    Assert.Equal(2, Gui.Sql("SELECT Count(*) FROM 银行格式"))
                End Sub)
    End Sub

    ' One employee's months with 合    计 and 平均工资; 最后 goes to the last one.
    <Fact>
    Public Sub LedgerOfOneEmployee()
        Gui.Run(Sub()
                    Assert.True(Gui.Login())
                    Staff()
                    Dim F = Open("职员台账")
                    F.工资报表_起始月份.Value = F.工资报表_起始月份.Value.AddMonths(-1)
                    F.最后.PerformClick()
                    Assert.Contains("王五", fentalix.My.MyProject.Forms.FrmMdi.Msg.Text)
                    Assert.Equal("4250", Values(F, "月份", "合    计", "实发工资"))
                    F.最前.PerformClick()
                    Assert.Equal(2 * CDbl(Values(F, "月份", "平均工资", "实发工资")), CDbl(Values(F, "月份", "合    计", "实发工资")))
                End Sub)
    End Sub

    ' Each employee's months followed by his 合    计 and 平均工资 rows, in the saved order.
    <Fact>
    Public Sub LedgerSummaryBlocks()
        Gui.Run(Sub()
                    Assert.True(Gui.Login())
                    Staff()
                    Gui.Sql("INSERT INTO 排序 (所属窗体,排序结果) VALUES ('职员台账汇总表','职员代码 ASC')")
                    Dim F = Open("职员台账汇总表")
                    F.工资报表_起始月份.Value = F.工资报表_起始月份.Value.AddMonths(-1)
                    Assert.Equal("12400,7100,4250", Values(F, "月份", "合    计", "实发工资"))
                    Assert.Equal("6200,3550,4250", Values(F, "月份", "平均工资", "实发工资"))
                End Sub)
    End Sub

    ' The month range takes both end months and nothing outside; a start after the end leaves only 合  计.
    <Fact>
    Public Sub MonthRangeTakesBothEndsOnly()
        Gui.Run(Sub()
                    Assert.True(Gui.Login())
                    Staff()
                    Gui.Sql("INSERT INTO 工资表 (月份,人事档案ID,实发工资) VALUES (?,1,1000)", Period(-2))
                    Dim F = Open("工资发放表")
                    F.工资报表_起始月份.Value = F.工资报表_起始月份.Value.AddMonths(-1)
                    Assert.Equal("23750", Values(F, "部门", "合  计", "实发工资"))
                    F.工资报表_起始月份.Value = F.工资报表_起始月份.Value.AddMonths(2)
                    Assert.Equal(2, F.C1FlexGrid1.Rows.Count)
                End Sub)
    End Sub
End Class
