Imports System.IO
Imports System.Reflection
Imports C1.Win.C1FlexGrid

' The payroll jobs (salary items, formulas, salary entry, piece work, products, prices, month-end),
' each started from the main window's payroll panel as a user would.
Public Class PayrollTests
    ''' <summary>
    ''' Short name for the program's forms, used by the helpers and tests below.
    ''' </summary>
    Private Shared ReadOnly Property Forms As fentalix.My.MyProject.MyForms
        Get
            Return fentalix.My.MyProject.Forms
        End Get
    End Property

    ' Logs in and adds two employees with salary rows for the current period.
    Private Shared Sub Start()
        Assert.True(Gui.Login())
        ' The MDI label reads yyyy年MM月; turning 年 into a dot and dropping 月 gives yyyy.MM, the
        ' form 月份 is compared in.
        Dim Month As String = Forms.FrmMdi.当前期间.Text.Replace("年", ".").Replace("月", "")
        Gui.Sql("INSERT INTO 人事档案(职员代码,职员姓名,部门) VALUES ('001','张三','生产部'),('002','李四','办公室')")
        ' Month is pasted unquoted, so 月份 gets a number; each person gets one row with 基本工资 1000,
        ' 2000 in all.
        Gui.Sql("INSERT INTO 工资表(月份,人事档案ID,基本工资) SELECT " & Month & ",ID,1000 FROM 人事档案")
    End Sub

    ' A cell edited as the user does: the value goes in, then the grid raises AfterEdit.
    Private Shared Sub Edit(ByVal g As C1FlexGrid, ByVal r As Integer, ByVal Col As String, ByVal v As Object)
        ' Setting the cell through the indexer raises no edit events, so the event is fired by
        ' hand next.
        g(r, g.Cols.IndexOf(Col)) = v
        ' Reads the grid's non-public AfterEditEvent delegate by reflection; if no handler is
        ' attached to AfterEdit it is Nothing and the call below throws NullReferenceException.
        Dim h = CType(GetType(C1FlexGrid).GetField("AfterEditEvent", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(g), RowColEventHandler)
        ' Invoking it runs every handler the form attached, with the edited row and column, as
        ' after a user edit.
        h(g, New RowColEventArgs(r, g.Cols.IndexOf(Col)))
    End Sub

    ''' <summary>
    ''' Both links open the same Frm工资录入; any name other than 工资录入 takes the 计件工资 link.
    ''' </summary>
    Private Shared Function Entry(ByVal Name As String) As fentalix.Frm工资录入
        Gui.Click(If(Name = "工资录入", Forms.FrmMain.工资录入, Forms.FrmMain.计件工资))
        Return Forms.Frm工资录入
    End Function

    ''' <summary>
    ''' No is queued for the question on closing; Clear drops the answer if it went unused, so it
    ''' cannot reach a later test.
    ''' </summary>
    Private Shared Sub Leave(ByVal f As Form)
        Gui.Answers.Enqueue(DialogResult.No)
        f.Close()
        Gui.Answers.Clear()
    End Sub

    ''' <summary>
    ''' FindRow starts at row 1, past the header, in the 职员代码 column, case-sensitive and whole-cell,
    ''' with wrap-around; it returns -1 when no row matches.
    ''' </summary>
    Private Shared Function RowOf(ByVal g As C1FlexGrid, ByVal Code As String) As Integer
        Return g.FindRow(Code, 1, g.Cols.IndexOf("职员代码"), True, True, True)
    End Function

    <Fact>
    Public Sub SalaryItemAddsAColumnToTheSalaryTableAndDeleteDropsIt()
        Gui.Run(Sub()
                    Start()
                    ' Adds 津贴 as 实数 without deleting it, so the new column exists with a null in
                    ' each row.
                    Item("津贴", "实数", False)
                    Assert.Equal(DBNull.Value, Gui.Sql("SELECT 津贴 FROM 工资表"))
                    Assert.Equal("实数", Gui.Sql("SELECT 数据类型 FROM 列属性 WHERE 所属窗体='工资录入' AND 列名='津贴'"))
                    ' A name already in the list is refused; deleting the item drops its column.
                    Item("津贴", "实数", True)
                    Assert.Equal(0, CInt(Gui.Sql("SELECT COUNT(*) FROM 工资项目 WHERE 列名='津贴'")))
                    ' The dropped column no longer exists, so the query must throw.
                    Assert.ThrowsAny(Of Exception)(Function() Gui.Sql("SELECT 津贴 FROM 工资表"))
                    Assert.Null(Gui.Sql("SELECT 列名 FROM 列属性 WHERE 列名='津贴'"))
                    ' Deleting an item whose column holds pay asks a second time; Cancel there keeps the column and its pay.
                    Gui.OnShow(Of fentalix.Frm工资项目)(Sub(f) f.BeginInvoke(Sub()
                                                                             ' OK answers the first confirmation and Cancel the
                                                                             ' second; Clear removes anything left over.
                                                                             Gui.Answers.Enqueue(DialogResult.OK) : Gui.Answers.Enqueue(DialogResult.Cancel)
                                                                             ' Selects the 基本工资 item, the column Start filled
                                                                             ' with 1000.
                                                                             f.C1FlexGrid1.Select(f.C1FlexGrid1.FindRow("基本工资", 1, 0, True, True, True), 0)
                                                                             f.BtnDelete.PerformClick()
                                                                             Gui.Answers.Clear()
                                                                             f.Close()
                                                                         End Sub))
                    Gui.Click(Forms.FrmMain.工资项目)
                    ' 1000 is still stored, so Cancel kept the column and its pay.
                    Assert.Equal(1000.0, CDbl(Gui.Sql("SELECT 基本工资 FROM 工资表")))
                End Sub)
    End Sub

    ' Frm工资项目: 新增 an item, then (Drop) delete it again, then 确定.
    Private Shared Sub Item(ByVal Name As String, ByVal Type As String, ByVal Drop As Boolean)
        ' The sub-dialog takes name and type and presses OK; if OK refused the item the dialog is
        ' still visible and is closed, so BtnNew returns.
        Gui.OnShow(Of fentalix.Frm工资项目_子项)(Sub(s)
                                                 s.CmbName.Text = Name
                                                 s.CmbLx.Text = Type
                                                 s.BtnOK.PerformClick()
                                                 If s.Visible Then s.Close()
                                             End Sub)
        ' BeginInvoke runs the steps once Frm工资项目 is up: BtnNew opens the sub-dialog above, Drop
        ' then deletes the item found by name in column 0, and BtnOK confirms.
        Gui.OnShow(Of fentalix.Frm工资项目)(Sub(f) f.BeginInvoke(Sub()
                                                                 f.BtnNew.PerformClick()
                                                                 If Drop Then
                                                                     f.C1FlexGrid1.Select(f.C1FlexGrid1.FindRow(Name, 1, 0, True, True, True), 0)
                                                                     f.BtnDelete.PerformClick()
                                                                 End If
                                                                 f.BtnOK.PerformClick()
                                                             End Sub))
        Gui.Click(Forms.FrmMain.工资项目)
    End Sub

    <Fact>
    Public Sub FormulaSavedInTheEditorComputesOnCalculateAndIsSaved()
        Gui.Run(Sub()
                    Start()
                    Gui.OnShow(Of fentalix.Frm工资公式)(Sub(f)
                                                        ' Two lines split by vbLf: 应发工资 is computed first
                                                        ' and 实发工资 then uses it.
                                                        f.公式内容.Text = "[应发工资]=[基本工资]+[岗位工资]" & vbLf & "[实发工资]=[应发工资]-[扣款]"
                                                        f.BtnOK.PerformClick()
                                                    End Sub)
                    Gui.Click(Forms.FrmMain.工资公式)
                    Dim w = Entry("工资录入")
                    Dim g = w.C1FlexGrid1
                    ' The header plus the two people from Start.
                    Assert.Equal(3, g.Rows.Count)
                    ' Set without Edit, since 计算 recomputes every row anyway.
                    g(RowOf(g, "001"), g.Cols.IndexOf("扣款")) = 100
                    w.计算.PerformClick()
                    w.保存.PerformClick()
                    ' 001: 1000 + empty 岗位工资 taken as 0 = 1000, minus 扣款 100 = 900.
                    Assert.Equal(900.0, Gui.Sql("SELECT 实发工资 FROM 工资表 INNER JOIN 人事档案 ON 工资表.人事档案ID=人事档案.ID WHERE 职员代码='001'"))
                    ' 002 has no 扣款: 1000 − 0 = 1000.
                    Assert.Equal(1000.0, Gui.Sql("SELECT 实发工资 FROM 工资表 INNER JOIN 人事档案 ON 工资表.人事档案ID=人事档案.ID WHERE 职员代码='002'"))
                    Leave(w)
                End Sub)
    End Sub

    ' After 刷新, editing a cell recomputes its row's formula columns; 取消 takes the edit back.
    <Fact>
    Public Sub EditingACellRecomputesItsRowAndCancelTakesItBack()
        Gui.Run(Sub()
                    Start()
                    ' The formula goes straight into 工资设置, skipping the editor.
                    Gui.Sql("UPDATE 工资设置 SET 工资公式=?", "[应发工资]=[基本工资]+[岗位工资]")
                    Dim f = Entry("工资录入")
                    Dim g = f.C1FlexGrid1
                    f.刷新.PerformClick()   ' keeps the formula columns
                    ' A formula column cannot be edited by hand.
                    Assert.False(g.Cols("应发工资").AllowEditing)
                    ' Edit fires AfterEdit, which recomputes 002's row: 1000 + 500 = 1500.
                    Edit(g, RowOf(g, "002"), "岗位工资", 500.0)
                    Assert.Equal(1500.0, g(RowOf(g, "002"), g.Cols.IndexOf("应发工资")))
                    f.取消.PerformClick()
                    ' 取消 restores the unsaved row, so 应发工资 is empty again.
                    Assert.Equal(DBNull.Value, g(RowOf(g, "002"), g.Cols.IndexOf("应发工资")))
                    Leave(f)
                End Sub)
    End Sub

    <Fact>
    Public Sub AFormulaErrorIsReportedAndLeavesTheRowsAsTheyWere()
        Gui.Run(Sub()
                    Start()
                    ' The formula ends in a bare +, so it cannot be evaluated.
                    Gui.Sql("UPDATE 工资设置 SET 工资公式=?", "[应发工资]=[基本工资]+")
                    Dim f = Entry("工资录入")
                    ' Gui.Boxes counts the message boxes shown; it is noted before 计算.
                    Dim n As Integer = Gui.Boxes
                    f.计算.PerformClick()
                    ' 计算 must show exactly two more boxes.
                    Assert.Equal(n + 2, Gui.Boxes)
                    ' No row was changed: row 1's 应发工资 is still empty.
                    Assert.Equal(DBNull.Value, f.C1FlexGrid1(1, f.C1FlexGrid1.Cols.IndexOf("应发工资")))
                    Leave(f)
                End Sub)
    End Sub

    <Fact>
    Public Sub FindAndReplaceChangesMatchingEditableCells()
        Gui.Run(Sub()
                    Start()
                    Dim f = Entry("工资录入")
                    ' The handler switches to the replace tab, replaces every 1000 with 1200 and
                    ' closes.
                    Gui.OnShow(Of fentalix.Frm查找和替换)(Sub(d)
                                                          d.TabControl1.SelectedTab = d.TabReplace
                                                          d.R查找内容.Text = "1000"
                                                          d.R替换内容.Text = "1200"
                                                          d.全部替换.PerformClick()
                                                          d.Close()
                                                      End Sub)
                    f.查找和替换.PerformClick()
                    f.保存.PerformClick()
                    ' Both people's 基本工资 of 1000 matched, so 2 rows hold 1200 after saving.
                    Assert.Equal(2, CInt(Gui.Sql("SELECT COUNT(*) FROM 工资表 WHERE 基本工资=1200")))
                    Leave(f)
                End Sub)
    End Sub

    <Fact>
    Public Sub SalaryValuesImportFromASheetByEmployeeCode()
        Gui.Run(Sub()
                    Start()
                    Dim Xls As String = Path.Combine(Directory.GetCurrentDirectory(), "工资.xls")
                    Dim Book As New C1.C1Excel.C1XLBook
                    Dim Sheet = Book.Sheets(0)
                    ' Row 0 is the header; each row below pairs a 职员代码 with a 奖金.
                    Sheet(0, 0).Value = "职员代码" : Sheet(0, 1).Value = "奖金"
                    Sheet(1, 0).Value = "002" : Sheet(1, 1).Value = 300.0
                    ' 009 belongs to nobody and must be skipped.
                    Sheet(2, 0).Value = "009" : Sheet(2, 1).Value = 999.0
                    Book.Save(Xls)
                    Dim f = Entry("工资录入")
                    Gui.OnShow(Of fentalix.Frm导入)(Sub(d)
                                                      ' LoadSheet is called by reflection on the open
                                                      ' import window, in place of picking the file in a
                                                      ' dialog.
                                                      GetType(fentalix.Frm导入).GetMethod("LoadSheet", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(d, {Xls})
                                                      d.BtnOK.PerformClick()
                                                  End Sub)
                    f.导入.PerformClick()
                    f.保存.PerformClick()
                    ' The sum over all rows is 300: 002 got its value and 009's 999 went nowhere.
                    Assert.Equal(300.0, Gui.Sql("SELECT SUM(奖金) FROM 工资表"))
                    Leave(f)
                End Sub)
    End Sub

    <Fact>
    Public Sub PieceWorkLooksUpThePriceOfThePickedProductAndProcess()
        Gui.Run(Sub()
                    Start()
                    Gui.Sql("INSERT INTO 产品(产品代码,产品名称) VALUES ('01','桌子')")
                    Gui.Sql("INSERT INTO 工序(工序代码,工序名称) VALUES ('01','打磨')")
                    ' Price 2.5 for 桌子 with 打磨, and 1 per scrapped piece.
                    Gui.Sql("INSERT INTO 工价(产品,工序,工价,废扣工价,排序) VALUES ('桌子','打磨',2.5,1,1)")
                    Dim f = Entry("计件工资")
                    ' Picks every person, so 新增 adds a row for each.
                    Gui.OnShow(Of fentalix.Frm人员选择)(Sub(s)
                                                        s.BtnAllSel.PerformClick()
                                                        s.BtnOK.PerformClick()
                                                    End Sub)
                    f.新增.PerformClick()
                    Dim g = f.C1FlexGrid1
                    ' The header plus one row per person.
                    Assert.Equal(3, g.Rows.Count)
                    ' The pickers list the products and processes.
                    f.CmbCp.OpenDropDown()
                    ' Nodes.Find with True searches the drop-down's whole tree for the key 桌子.
                    Assert.NotEmpty(CType(f.CmbCp.DropDownForm, fentalix.DropDownForm).TreeView1.Nodes.Find("桌子", True))
                    f.CmbCp.DropDownForm.CloseDropDown(Nothing)
                    Dim r As Integer = RowOf(g, "001")
                    ' The quantities go in first; the price is looked up once product and process
                    ' are both set.
                    Edit(g, r, "合格数量", 10.0)
                    Edit(g, r, "工废数量", 2.0)
                    Edit(g, r, "产品", "桌子")
                    Edit(g, r, "工序", "打磨")
                    f.保存.PerformClick()
                    ' 10 good × 2.5 − 2 scrapped × 1 = 25 − 2 = 23.
                    Assert.Equal(23.0, Gui.Sql("SELECT 计件工资合计 FROM 计件工资 INNER JOIN 人事档案 ON 计件工资.人事档案ID=人事档案.ID WHERE 职员代码='001'"))
                    g.Select(RowOf(g, "002"), 1)
                    f.删除.PerformClick()
                    ' Deleting 002's row leaves only 001's stored row, without a further 保存.
                    Assert.Equal(1, CInt(Gui.Sql("SELECT COUNT(*) FROM 计件工资")))
                    Leave(f)
                End Sub)
    End Sub

    <Fact>
    Public Sub PieceWorkTotalsImportIntoTheChosenSalaryItem()
        Gui.Run(Sub()
                    Start()
                    ' Day 0 of the next month is the period's last day; in month 12, month 13
                    ' rolls into January of the next year.
                    Dim Last As Date = DateSerial(CDate(Forms.FrmMdi.当前期间.Text).Year, CDate(Forms.FrmMdi.当前期间.Text).Month + 1, 0)
                    Gui.Sql("INSERT INTO 计件工资(人事档案ID,计件日期,计件工资合计) SELECT ID,?,20 FROM 人事档案 WHERE 职员代码='001'", Last)
                    ' Two rows of 20 and 3 on that day; their sum is what gets imported.
                    Gui.Sql("INSERT INTO 计件工资(人事档案ID,计件日期,计件工资合计) SELECT ID,?,3 FROM 人事档案 WHERE 职员代码='001'", Last)
                    Dim f = Entry("工资录入")
                    Gui.OnShow(Of fentalix.Frm导入计件工资合计)(Sub(d)
                                                              d.ComboBox1.Text = "奖金"
                                                              d.BtnOK.PerformClick()
                                                          End Sub)
                    f.导入计件工资合计.PerformClick()
                    ' 20 + 3 = 23 lands in 奖金 for 001.
                    Assert.Equal(23.0, f.C1FlexGrid1(RowOf(f.C1FlexGrid1, "001"), f.C1FlexGrid1.Cols.IndexOf("奖金")))
                    ' The chosen item is kept in 工资设置.
                    Assert.Equal("奖金", Gui.Sql("SELECT 关联计件工资合计 FROM 工资设置"))
                    Leave(f)
                End Sub)
    End Sub

    <Fact>
    Public Sub ProductsAreAddedAndADuplicateProcessCodeIsRefused()
        Gui.Run(Sub()
                    Start()
                    ' Code 01 named 桌子, added as a top-level product.
                    Gui.OnShow(Of fentalix.FrmBM_Sub)(Sub(s)
                                                        s.TextBox1.Text = "01" : s.TextBox2.Text = "桌子"
                                                        s.BtnOK.PerformClick()
                                                    End Sub)
                    Gui.OnShow(Of fentalix.Frm树型项目)(Sub(t) t.BeginInvoke(Sub()
                                                                             t.BtnAdd.PerformClick()
                                                                             t.Close()
                                                                         End Sub))
                    StandInJobTests.ClickTopic(Forms.FrmMain.工资菜单, "产品")
                    ' 上级代码='' marks the top level.
                    Assert.Equal("桌子", Gui.Sql("SELECT 产品名称 FROM 产品 WHERE 产品代码='01' AND 上级代码=''"))
                    Gui.Sql("INSERT INTO 工序(工序代码,工序名称) VALUES ('01','打磨')")
                    ' Process code 01 is already taken, so OK keeps the dialog open and it is
                    ' closed by hand.
                    Gui.OnShow(Of fentalix.FrmBM_Sub)(Sub(s) s.BeginInvoke(Sub()
                                                                           s.TextBox1.Text = "01" : s.TextBox2.Text = "切割"
                                                                           s.BtnOK.PerformClick()
                                                                           s.Close()
                                                                       End Sub))
                    Gui.OnShow(Of fentalix.Frm树型项目)(Sub(t) t.BeginInvoke(Sub()
                                                                             t.BtnAdd.PerformClick()
                                                                             t.Close()
                                                                         End Sub))
                    StandInJobTests.ClickTopic(Forms.FrmMain.工资菜单, "工序")
                    ' The second 01 was refused: only 打磨 is stored.
                    Assert.Equal(1, CInt(Gui.Sql("SELECT COUNT(*) FROM 工序")))
                End Sub)
    End Sub

    ' 工价: two rows saved twice are stored once each; a stored row deleted is gone when the window opens again.
    <Fact>
    Public Sub PricesSavedTwiceAreStoredOnceAndADeletedOneIsGone()
        Gui.Run(Sub()
                    Assert.True(Gui.Login())
                    Gui.OnShow(Of fentalix.Frm工价设置)(Sub(f)
                                                          Dim g = f.C1FlexGrid1
                                                          ' Each entry holds the grid row the new line lands
                                                          ' on, then product, process and price; rows 1 and 2
                                                          ' assume the window opens with no rows.
                                                          For Each r As Object() In {New Object() {1, "桌子", "切割", 2.5}, New Object() {2, "椅子", "打磨", 1.5}}
                                                              f.BtnAdd.PerformClick()
                                                              g(r(0), g.Cols.IndexOf("产品")) = r(1) : g(r(0), g.Cols.IndexOf("工序")) = r(2) : g(r(0), g.Cols.IndexOf("工价")) = r(3)
                                                          Next
                                                          f.BtnSave.PerformClick()
                                                          ' A second save must not store the rows again.
                                                          f.BtnSave.PerformClick()
                                                          ' Row 2 is the 椅子 line.
                                                          g.Select(2, 1)
                                                          f.BtnDel.PerformClick()
                                                          f.BtnSave.PerformClick()
                                                          f.Close()
                                                      End Sub)
                    StandInJobTests.ClickTopic(Forms.FrmMain.工资菜单, "工价")
                    Dim Shown As Integer
                    Gui.OnShow(Of fentalix.Frm工价设置)(Sub(f)
                                                          ' Minus the header row.
                                                          Shown = f.C1FlexGrid1.Rows.Count - 1
                                                          f.Close()
                                                      End Sub)
                    StandInJobTests.ClickTopic(Forms.FrmMain.工资菜单, "工价")
                    ' Only 桌子 with 切割 at 2.5 remains, once in the grid and once in 工价.
                    Assert.Equal(1, Shown)
                    Assert.Equal(1, CInt(Gui.Sql("SELECT COUNT(*) FROM 工价")))
                    Assert.Equal(2.5, Gui.Sql("SELECT 工价 FROM 工价 WHERE 产品='桌子' AND 工序='切割'"))
                End Sub)
    End Sub

    ''' <summary>
    ''' True ticks 结账, False 反结账; if OK leaves the dialog open it is closed, so the click returns.
    ''' </summary>
    Private Shared Sub MonthEnd(ByVal Close As Boolean)
        Gui.OnShow(Of fentalix.Frm月末结账)(Sub(d) d.BeginInvoke(Sub()
                                                             d.结账.Checked = Close
                                                             d.反结账.Checked = Not Close
                                                             d.BtnOK.PerformClick()
                                                             If d.Visible Then d.Close()
                                                         End Sub))
        Gui.Click(Forms.FrmMain.月末处理)
    End Sub

    <Fact>
    Public Sub MonthEndCopiesTickedItemsToTheNextPeriodAndStopsAfterThreeTrialPeriods()
        Gui.Run(Sub()
                    Start()
                    ' 启用期间 is the first period.
                    Dim Start0 As Date = CDate(Gui.Sql("SELECT 启用期间 FROM 账套设置"))
                    ' 奖金 is set so that its copy to the next period can be checked.
                    Gui.Sql("UPDATE 工资表 SET 奖金=50")
                    MonthEnd(True)
                    ' A close moves 当前期间 one month on, and the MDI label follows.
                    Assert.Equal(Start0.AddMonths(1), CDate(Gui.Sql("SELECT 当前期间 FROM 账套设置")))
                    Assert.Equal(Format(Start0.AddMonths(1), "yyyy年MM月"), Forms.FrmMdi.当前期间.Text)
                    ' Format gives yyyy.MM; CDbl and ToString turn it into the numeric text used
                    ' in the WHERE.
                    Dim Next1 As String = CDbl(Format(Start0.AddMonths(1), "yyyy.MM")).ToString
                    ' 基本工资 is carried over: 2 × 1000 = 2000.
                    Assert.Equal(2000.0, Gui.Sql("SELECT SUM(基本工资) FROM 工资表 WHERE 月份=" & Next1))
                    ' 奖金 is not carried over: no values, so SUM is null.
                    Assert.Equal(DBNull.Value, Gui.Sql("SELECT SUM(奖金) FROM 工资表 WHERE 月份=" & Next1))
                    MonthEnd(True)
                    ' The third close, from the third period, is refused, so 当前期间 stays two months
                    ' on.
                    MonthEnd(True)
                    Assert.Equal(Start0.AddMonths(2), CDate(Gui.Sql("SELECT 当前期间 FROM 账套设置")))
                End Sub)
    End Sub

    <Fact>
    Public Sub ReopeningStepsBackButNotBeforeTheStartPeriod()
        Gui.Run(Sub()
                    Start()
                    Dim Start0 As Date = CDate(Gui.Sql("SELECT 启用期间 FROM 账套设置"))
                    MonthEnd(True)
                    ' 反结账 steps back to 启用期间.
                    MonthEnd(False)
                    Assert.Equal(Start0, CDate(Gui.Sql("SELECT 当前期间 FROM 账套设置")))
                    ' A second step back is refused at the start period.
                    MonthEnd(False)
                    Assert.Equal(Start0, CDate(Gui.Sql("SELECT 当前期间 FROM 账套设置")))
                    Assert.Equal(Format(Start0, "yyyy年MM月"), Forms.FrmMdi.当前期间.Text)
                End Sub)
    End Sub
End Class
