Imports fentalix

' Import, formulas and custom fields of 人事档案 and the list tools of Frm人事报表.
Public Class PersonnelToolsTests
    ''' <summary>
    ''' Logs in, opens the 人事档案 list and adds 001 张三 (正式员工, 财务部) and 002 李四 (试用员工, 生产部). The later
    ''' tests depend on these exact values: the filter on 人员类别 leaves only 001, the search for "部"
    ''' expects two marked cells, and the formula test expects "李四002".
    ''' </summary>
    Friend Shared Function TwoPeople() As Frm人事报表
        Assert.True(Gui.Login())
        Dim L = PersonnelTests.Open("人事档案")
        PersonnelTests.AddPeople(L, {"001", "张三", "正式员工", "财务部"}, {"002", "李四", "试用员工", "生产部"})
        Return L
    End Function

    ' The formula written in Frm工资公式 from the record's 人事项目公式 is applied to every row by 公式.
    <Fact>
    Public Sub FormulaEditedFromTheRecordUpdatesEveryRow()
        Gui.Run(Sub()
                    Dim L = TwoPeople()
                    ' Row 0 of a C1FlexGrid is the fixed header row, so row 1 is the first person,
                    ' 张三. 修改 then opens that person's record.
                    L.C1FlexGrid1.Row = 1
                    ' Each handler is registered before the click that shows its form. The Frm工资公式
                    ' handler is nested because that dialog only opens from inside Frm个人信息, when
                    ' 人事项目公式 is clicked.
                    Gui.OnShow(Of Frm个人信息)(Sub(f)
                                                   Gui.OnShow(Of Frm工资公式)(Sub(g)
                                                                                  ' These are two formulas on separate lines. The
                                                                                  ' second sets 合同年限 to 3 on every row, which is why
                                                                                  ' the count of 3-year rows checked below is 2.
                                                                                  g.公式内容.Text = "[爱好] = [职员姓名] & [职员代码]" & vbCrLf & "[合同年限]=2+1"
                                                                                  g.BtnOK.PerformClick()
                                                                              End Sub)
                                                   f.人事项目公式.PerformClick()
                                                   ' Closing the record returns control to the 修改
                                                   ' click, so the asserts below run only after both
                                                   ' dialogs are done.
                                                   f.Close()
                                               End Sub)
                    L.修改.PerformClick()
                    ' The saved text is not exactly what was typed. The CRLF is stored as a bare
                    ' LF, and the space before "=" in the first formula is dropped. This assert
                    ' fixes that normalisation of the text stored in 账套设置.
                    Assert.Equal("[爱好]= [职员姓名] & [职员代码]" & vbLf & "[合同年限]=2+1", Gui.Sql("SELECT 人事项目公式 FROM 账套设置"))
                    ' The answer is queued before 公式更新 is clicked, so the prompt raised during the
                    ' update receives Yes.
                    Gui.Answers.Enqueue(DialogResult.Yes)
                    L.公式更新.PerformClick()
                    ' 爱好 is built as name & code, so 李四 and 002 give "李四002".
                    Assert.Equal("李四002", Gui.Sql("SELECT 爱好 FROM 人事档案 WHERE 职员代码='002'"))
                    Assert.Equal(2L, CLng(Gui.Sql("SELECT COUNT(*) FROM 人事档案 WHERE 合同年限=3")))
                    ' The in-memory view Dv1 is checked as well as the table. This shows 公式更新 also
                    ' refreshes the rows already loaded in the list.
                    Assert.Equal("张三001", L.Dv1(0)("爱好"))
                End Sub)
    End Sub
    ' Clicks the link Text of FrmMain's topic bar Bar.
    Friend Shared Sub Topic(ByVal Bar As String, ByVal Text As String)
        ' Find with True searches nested controls, and (0) takes the first match, so a missing bar
        ' name throws. Calling the protected OnLinkClicked through reflection raises LinkClicked
        ' for the label's first link, the same as a user click.
        For Each c As Control In fentalix.My.MyProject.Forms.FrmMain.Controls.Find(Bar, True)(0).Controls
            If TypeOf c Is LinkLabel AndAlso c.Text = Text Then GetType(LinkLabel).GetMethod("OnLinkClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, New Object() {New LinkLabelLinkClickedEventArgs(CType(c, LinkLabel).Links(0))})
        Next
    End Sub

    ' Adds (Name, type) in Frm人事项目 through 新增 → Frm人事项目_子项.
    Private Shared Sub NewItem(ByVal f As Frm人事项目, ByVal Name As String, ByVal Type As String)
        ' The handler must exist before BtnNew opens Frm人事项目_子项. It fills the name and type boxes
        ' and confirms.
        Gui.OnShow(Of Frm人事项目_子项)(Sub(s)
                                            s.CmbName.Text = Name : s.CmbLx.Text = Type
                                            s.BtnOK.PerformClick()
                                        End Sub)
        f.BtnNew.PerformClick()
    End Sub

    ' Two custom fields added (a taken name refused), one renamed keeping its data, one dropped; the list shows them.
    <Fact>
    Public Sub CustomFieldsAddRenameDrop_RefusesTakenName()
        Gui.Run(Sub()
                    Assert.True(Gui.Login())
                    ' A person exists before the fields are added, so the rename below can be
                    ' shown to keep the data stored in the column.
                    Gui.Sql("INSERT INTO 人事档案(职员代码,职员姓名) VALUES ('001','张三')")
                    Gui.OnShow(Of Frm人事项目)(Sub(f)
                                                   ' The third call reuses 职员姓名, a name that is already
                                                   ' taken; this is the name the test expects to be
                                                   ' refused.
                                                   NewItem(f, "工号卡", "文本") : NewItem(f, "车位", "整数") : NewItem(f, "职员姓名", "文本")
                                                   ' Data is written straight into the new column so
                                                   ' that, after the rename, 门禁卡 must still hold K1.
                                                   Gui.Sql("UPDATE 人事档案 SET 工号卡='K1'")
                                                   ' The arguments to FindRow are: start at row 1,
                                                   ' search column 0, case-sensitive, full match, wrap.
                                                   ' This selects the field's row by its name.
                                                   f.C1FlexGrid1.Row = f.C1FlexGrid1.FindRow("工号卡", 1, 0, True, True, True)
                                                   Gui.OnShow(Of Frm人事项目_子项)(Sub(s)
                                                                                       s.CmbName.Text = "门禁卡"
                                                                                       s.BtnOK.PerformClick()
                                                                                   End Sub)
                                                   ' 修改 opens the child dialog, and the handler above
                                                   ' answers it with the new name 门禁卡.
                                                   f.BtnModify.PerformClick()
                                                   f.C1FlexGrid1.Row = f.C1FlexGrid1.FindRow("车位", 1, 0, True, True, True)
                                                   f.BtnDelete.PerformClick()
                                                   ' The changes are applied when the item form is
                                                   ' confirmed. The asserts below run after Topic
                                                   ' returns.
                                                   f.BtnOK.PerformClick()
                                               End Sub)
                    ' The topic link opens Frm人事项目, which triggers the handler registered above.
                    Topic("人事管理", "人事项目")
                    Assert.Equal("K1", Gui.Sql("SELECT 门禁卡 FROM 人事档案"))
                    ' Exactly two of these four names may have 列属性 rows. Together with the column
                    ' checks below, this shows that the rename replaced 工号卡 and the drop removed
                    ' 车位.
                    Assert.Equal(2L, CLng(Gui.Sql("SELECT COUNT(*) FROM 列属性 WHERE 所属窗体='人事档案' AND 列名 IN ('门禁卡','工号卡','车位','职员姓名')")))
                    ' The list is opened again so that MyTable is read with the new column set.
                    Dim L = PersonnelTests.Open("人事档案")
                    Assert.True(L.MyTable.Columns.Contains("门禁卡"))
                    Assert.False(L.MyTable.Columns.Contains("车位"))
                End Sub)
    End Sub
    ' Imports the sheet File into 人事档案 through 导入 → Frm导入 (打开... and 确定), with 职员代码 mapped by hand
    ' to the sheet column Key when one is given.
    Friend Shared Sub Import(ByVal L As Frm人事报表, ByVal File As String, Optional ByVal Key As String = Nothing)
        ' Registered before 导入 so the dialog is driven as soon as it shows: pick the file,
        ' optionally fix the key mapping, then confirm.
        Gui.OnShow(Of Frm导入)(Sub(f)
                                   ' Queues File as the answer to the file dialog that BtnOpen
                                   ' shows.
                                   Gui.OnFile(File)
                                   f.BtnOpen.PerformClick()
                                   ' In the mapping grid, column 0 lists the target fields and
                                   ' column 1 the sheet column. Writing Key into column 1 of the
                                   ' 职员代码 row maps the key by hand.
                                   If Key IsNot Nothing Then f.C1FlexGrid1(f.C1FlexGrid1.FindRow("职员代码", 1, 0, True, True, True), 1) = Key
                                   f.BtnOK.PerformClick()
                               End Sub)
        L.导入.PerformClick()
    End Sub

    ' The list exported to .xls is imported into a new account; a second import adds no duplicates.
    <Fact>
    Public Sub ExportedSheetImportsIntoANewAccount()
        Gui.Run(Sub()
                    Dim L = TwoPeople()
                    ' A random name in the temp folder keeps separate runs from sharing a file.
                    ' The .xls extension selects the older Excel format.
                    Dim File As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName() & ".xls")
                    ' This path answers the save dialog that 导出 opens.
                    Gui.OnFile(File)
                    L.导出.PerformClick()
                    Dim Sheet = New C1.C1Excel.C1XLBook
                    Sheet.Load(File)
                    ' Sheet row 0 holds the headers and row 1 holds 张三, so row 2 is 李四. The sheet
                    ' has no column matching grid column 0, so each grid column index is one more
                    ' than its sheet column, hence the −1.
                    Assert.Equal("李四", Sheet.Sheets(0)(2, L.C1FlexGrid1.Cols.IndexOf("职员姓名") - 1).Value)
                    Assert.True(Gui.Login())
                    L = PersonnelTests.Open("人事档案")
                    ' The same file is imported twice, so the count of 2 below shows that rows are
                    ' matched on 职员代码 rather than added again.
                    Import(L, File)
                    Import(L, File)
                    Assert.Equal(2L, CLng(Gui.Sql("SELECT COUNT(*) FROM 人事档案")))
                    ' The birth date of 002 must come through the export and import as a date
                    ' value, not as text.
                    Assert.Equal(#5/1/1990#, CDate(Gui.Sql("SELECT 出生年月 FROM 人事档案 WHERE 职员代码='002'")))
                    ' Importing a person also gives them a 工资表 row, and the second import adds
                    ' none.
                    Assert.Equal(2L, CLng(Gui.Sql("SELECT COUNT(*) FROM 工资表")))
                    ' Dv1 shows the imported rows without the list being reopened.
                    Assert.Equal(2, L.Dv1.Count)
                    ' A sheet whose 工号 column is mapped by hand to 职员代码 is keyed by it too.
                    Dim Book As New C1.C1Excel.C1XLBook
                    ' Row 0 holds the headers. 工号 is not a field name, so without Key nothing
                    ' would be mapped to 职员代码.
                    Book.Sheets(0)(0, 0).Value = "工号" : Book.Sheets(0)(0, 1).Value = "职员姓名"
                    Book.Sheets(0)(1, 0).Value = "A1" : Book.Sheets(0)(1, 1).Value = "王五"
                    Book.Save(File)
                    Import(L, File, "工号")
                    Import(L, File, "工号")
                    ' A single A1 after two imports shows that the hand-mapped key also prevents
                    ' duplicates.
                    Assert.Equal(1L, CLng(Gui.Sql("SELECT COUNT(*) FROM 人事档案 WHERE 职员代码='A1'")))
                End Sub)
    End Sub
    ' 确定 without a sheet is refused; a sheet whose 出生年月 is not a date imports nothing.
    <Fact>
    Public Sub ImportRefusesNoSheetAndABadDate()
        Gui.Run(Sub()
                    Assert.True(Gui.Login())
                    Dim Book As New C1.C1Excel.C1XLBook
                    Book.Sheets(0)(0, 0).Value = "职员代码" : Book.Sheets(0)(0, 1).Value = "出生年月"
                    ' The 出生年月 cell holds text that cannot be read as a date.
                    Book.Sheets(0)(1, 0).Value = "009" : Book.Sheets(0)(1, 1).Value = "明年"
                    Dim File As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName() & ".xls")
                    Book.Save(File)
                    Dim L = PersonnelTests.Open("人事档案")
                    ' Records whether Frm导入 is still visible after 确定 with no sheet loaded,
                    ' meaning the click was refused.
                    Dim Open As Boolean
                    Gui.OnShow(Of Frm导入)(Sub(f)
                                               f.BtnOK.PerformClick()
                                               Open = f.Visible
                                               ' Closing the form lets the 导入 click return.
                                               f.Close()
                                           End Sub)
                    L.导入.PerformClick()
                    Assert.True(Open)
                    Import(L, File)
                    ' The bad date blocks the whole row, so even 009 is not added.
                    Assert.Equal(0L, CLng(Gui.Sql("SELECT COUNT(*) FROM 人事档案")))
                End Sub)
    End Sub
    ' Answers the next InputBox with Text.
    Friend Shared Sub Typed(ByVal Text As String)
        ' Of Form matches the next form of any type. Every TextBox on it receives Text, and
        ' AcceptButton confirms it. This throws if the form has no AcceptButton.
        Gui.OnShow(Of Form)(Sub(f)
                                For Each c As Control In f.Controls
                                    If TypeOf c Is TextBox Then c.Text = Text
                                Next
                                f.AcceptButton.PerformClick()
                            End Sub)
    End Sub

    ' 列属性 hides a column and moves another first; saved, and the list is laid out again with each field in its column.
    <Fact>
    Public Sub ColumnPropertiesHideAndMove()
        Gui.Run(Sub()
                    Dim L = TwoPeople()
                    Gui.OnShow(Of Frm列属性)(Sub(f)
                                                 ' In this grid, column 1 holds field names and
                                                 ' column 0 holds the 显示 check box; 籍贯 is unchecked.
                                                 Dim r As Integer = f.C1FlexGrid1.FindRow("籍贯", 1, 1, True, True, True)
                                                 f.C1FlexGrid1(r, 0) = False
                                                 ' Setting a cell from code raises no AfterEdit, so
                                                 ' the handler is invoked through reflection as it
                                                 ' would be after a user edit.
                                                 f.GetType.GetMethod("C1FlexGrid1_AfterEdit", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, New Object() {f.C1FlexGrid1, New C1.Win.C1FlexGrid.RowColEventArgs(r, 0)})
                                                 f.C1FlexGrid1.Row = f.C1FlexGrid1.FindRow("职员姓名", 1, 1, True, True, True)
                                                 ' Each BtnUp moves the field up one row, and Row is
                                                 ' moved along with it. When it stops at row 1, the
                                                 ' saved 排序 is 1.
                                                 While f.C1FlexGrid1.Row > 1
                                                     f.BtnUp.PerformClick()
                                                     f.C1FlexGrid1.Row -= 1
                                                 End While
                                                 f.BtnOK.PerformClick()
                                             End Sub)
                    L.列属性.PerformClick()
                    Assert.False(CBool(Gui.Sql("SELECT 显示 FROM 列属性 WHERE 所属窗体='人事档案' AND 列名='籍贯'")))
                    Assert.Equal(1, CInt(Gui.Sql("SELECT 排序 FROM 列属性 WHERE 所属窗体='人事档案' AND 列名='职员姓名'")))
                    Assert.False(L.C1FlexGrid1.Cols("籍贯").Visible)
                    Assert.True(L.C1FlexGrid1.Cols.IndexOf("职员姓名") < L.C1FlexGrid1.Cols.IndexOf("职员代码"))
                    ' Each column shows its own field after the move.
                    Dim g = L.C1FlexGrid1
                    ' This finds 001 in the 职员代码 column and reads 职员姓名 from the same row. Getting
                    ' 张三 shows the data moved with the headers.
                    Assert.Equal("张三", g(g.FindRow("001", 1, g.Cols.IndexOf("职员代码"), True, True, True), g.Cols.IndexOf("职员姓名")))
                End Sub)
    End Sub

    ' 冻结列 takes the count typed in its box; 刷新 shows a row written meanwhile.
    <Fact>
    Public Sub FreezeColumnsAndRefresh()
        Gui.Run(Sub()
                    Dim L = TwoPeople()
                    ' The answer is registered before 冻结列 opens its input box.
                    Typed("2")
                    L.冻结列.PerformClick()
                    ' Frozen is one more than the typed 2; this assert fixes that offset.
                    Assert.Equal(3, L.C1FlexGrid1.Cols.Frozen)
                    ' The row is written directly through SQL, so Dv1 only shows it after 刷新
                    ' reloads the list.
                    Gui.Sql("INSERT INTO 人事档案(职员代码,职员姓名) VALUES ('003','王五')")
                    L.刷新.PerformClick()
                    Assert.Equal(3, L.Dv1.Count)
                End Sub)
    End Sub

    ' 查找全部 marks the cells holding the text; 查找下一个 marks one at a time.
    <Fact>
    Public Sub FindAllAndNext()
        Gui.Run(Sub()
                    Dim L = TwoPeople()
                    ' Counts data-row cells, from row 1 onward, whose own style has this
                    ' background colour. GetCellStyle returns Nothing for a cell without its own
                    ' style, hence the check before BackColor.
                    Dim Marked As Func(Of Integer) = Function()
                                                         Dim n As Integer
                                                         For r As Integer = 1 To L.C1FlexGrid1.Rows.Count - 1
                                                             For c As Integer = 0 To L.C1FlexGrid1.Cols.Count - 1
                                                                 If L.C1FlexGrid1.GetCellStyle(r, c) IsNot Nothing AndAlso L.C1FlexGrid1.GetCellStyle(r, c).BackColor = Drawing.Color.FromArgb(222, 239, 199) Then n += 1
                                                             Next
                                                         Next
                                                         Return n
                                                     End Function
                    Dim All, One As Integer
                    Gui.OnShow(Of Frm查找和替换)(Sub(f)
                                                     ' With 精确匹配 off, "部" also matches inside longer
                                                     ' values, so the 部门 cells 财务部 and 生产部 of the two
                                                     ' people are expected.
                                                     f.F查找内容.Text = "部" : f.F突出显示.Checked = True : f.F精确匹配.Checked = False
                                                     f.查找全部.PerformClick()
                                                     All = Marked()
                                                     ' Only one cell stays marked after 查找下一个, so it
                                                     ' clears the marks left by 查找全部.
                                                     f.查找下一个.PerformClick()
                                                     One = Marked()
                                                     f.Close()
                                                 End Sub)
                    L.查找和替换.PerformClick()
                    Assert.Equal(2, All)
                    Assert.Equal(1, One)
                End Sub)
    End Sub

    ' A filter picked as a user picks (a drop-down list raises no TextChanged under Mono) narrows the list
    ' and is saved as a scheme that loads again; a non-number for 合同年限 is refused; 全部清除 disables the boxes.
    <Fact>
    Public Sub FilterAndSaveScheme_RefusesNonNumber()
        Gui.Run(Sub()
                    Dim L = TwoPeople()
                    ' The flags are captured inside the dialog handler and asserted only after the
                    ' 过滤 click returns.
                    Dim Stays, Picked, Cleared As Boolean
                    Dim Rows As Integer
                    Gui.OnShow(Of Frm过滤)(Sub(f)
                                               ' "三" is not a number, so 合同年限 must refuse it: after
                                               ' OK, the dialog's DialogResult must not be OK.
                                               f.c0.Text = "合同年限" : f.c2.SelectedIndex = 1 : f.c3.Text = "三"
                                               f.BtnOK.PerformClick()
                                               Stays = f.DialogResult <> DialogResult.OK
                                               f.c0.Text = "人员类别" : f.c2.SelectedIndex = 0
                                               ' Picked records whether the value box is enabled
                                               ' once a field and an operator have been chosen.
                                               Picked = f.c3.Enabled
                                               f.c3.Text = "正式员工"
                                               ' Answers the scheme-name prompt that BtnSave opens,
                                               ' so the scheme is saved as 正式.
                                               Typed("正式")
                                               f.BtnSave.PerformClick()
                                               f.BtnAllClear.PerformClick()
                                               Cleared = Not f.c2.Enabled And Not f.c3.Enabled
                                               ' Confirming after 全部清除 applies no condition, so
                                               ' Rows below is the full 2.
                                               f.BtnOK.PerformClick()
                                           End Sub)
                    L.过滤.PerformClick()
                    Rows = L.Dv1.Count
                    Gui.OnShow(Of Frm过滤)(Sub(f)
                                               ' Index 0 is expected to be the 正式 scheme saved
                                               ' above. Loading it keeps only 正式员工 001.
                                               f.Planname.SelectedIndex = 0
                                               f.BtnOK.PerformClick()
                                           End Sub)
                    L.过滤.PerformClick()
                    Assert.True(Stays And Picked And Cleared)
                    Assert.Equal(2, Rows)
                    Assert.Equal(1, L.Dv1.Count)
                    Assert.Equal("001", L.Dv1(0)("职员代码"))
                    Assert.Equal(1L, CLng(Gui.Sql("SELECT COUNT(*) FROM 过滤方案 WHERE 所属窗体='人事档案' AND 方案名称='正式'")))
                End Sub)
    End Sub

    ' The number of jobs the printers have had (CUPS).
    Private Shared Function PrintJobs() As Integer
        ' lpstat -W all -o lists both completed and pending jobs. Standard output is redirected so
        ' it can be read here.
        Dim p As Process = Process.Start(New ProcessStartInfo("lpstat", "-W all -o") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        ' Each job is one line. Empty entries are dropped so a trailing LF is not counted.
        Dim n As Integer = p.StandardOutput.ReadToEnd.Split(New Char() {vbLf}, StringSplitOptions.RemoveEmptyEntries).Length
        ' Reading to the end before waiting avoids blocking on a full output pipe.
        p.WaitForExit()
        Return n
    End Function

    ' 页面设置 stores the chosen margins; 打印预览 counts the pages; 打印 prints to the default printer.
    <Fact>
    Public Sub G_PageSetupPreviewAndPrint()
        Gui.Run(Sub()
                    Dim L = TwoPeople()
                    ' Accepts the next common dialog, here the page setup opened by 页面设置.
                    Gui.OnCommon(Sub(f) f.AcceptButton.PerformClick())
                    L.页面设置.PerformClick()
                    Assert.Equal(1L, CLng(Gui.Sql("SELECT COUNT(*) FROM 页面设置 WHERE 所属窗体='人事档案'")))
                    Dim Pages As String = Nothing
                    Gui.OnShow(Of Frm打印预览)(Sub(f)
                                                   Pages = f.PageCount.Text
                                                   f.BtnCancel.PerformClick()
                                               End Sub)
                    L.打印预览.PerformClick()
                    ' The wide list is paged across its columns.
                    Assert.True(CInt(Pages) > 1)
                    ' Jobs is counted before printing, so exactly one new job must appear after
                    ' 打印.
                    Dim Jobs As Integer = PrintJobs()
                    ' Accepts the print dialog so printing goes to the default printer.
                    Gui.OnCommon(Sub(f) f.AcceptButton.PerformClick())
                    L.打印.PerformClick()
                    Assert.Equal(Jobs + 1, PrintJobs())
                End Sub)
    End Sub
End Class
