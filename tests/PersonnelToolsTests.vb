Imports fentalix

' Import, formulas and custom fields of 人事档案 (P7-P10) and the list tools of Frm人事报表 (G1-G4, G6, G7).
Public Class PersonnelToolsTests
    Private Shared Function TwoPeople() As Frm人事报表
        Assert.True(Gui.Login())
        Dim L = PersonnelTests.Open("人事档案")
        PersonnelTests.AddPeople(L, {"001", "张三", "正式员工", "财务部"}, {"002", "李四", "试用员工", "生产部"})
        Return L
    End Function

    ' P9/P8: the formula written in Frm工资公式 from the record's 人事项目公式 is applied to every row by 公式.
    <Fact>
    Public Sub P8_P9_FormulaEditedFromTheRecordUpdatesEveryRow()
        Gui.Run(Sub()
                    Dim L = TwoPeople()
                    L.C1FlexGrid1.Row = 1
                    Gui.OnShow(Of Frm个人信息)(Sub(f)
                                                   Gui.OnShow(Of Frm工资公式)(Sub(g)
                                                                                  g.公式内容.Text = "[爱好] = [职员姓名] & [职员代码]" & vbCrLf & "[合同年限]=2+1"
                                                                                  g.BtnOK.PerformClick()
                                                                              End Sub)
                                                   f.人事项目公式.PerformClick()
                                                   f.Close()
                                               End Sub)
                    L.修改.PerformClick()
                    Assert.Equal("[爱好]= [职员姓名] & [职员代码]" & vbLf & "[合同年限]=2+1", Gui.Sql("SELECT 人事项目公式 FROM 账套设置"))
                    Gui.Answers.Enqueue(DialogResult.Yes)
                    L.公式更新.PerformClick()
                    Assert.Equal("李四002", Gui.Sql("SELECT 爱好 FROM 人事档案 WHERE 职员代码='002'"))
                    Assert.Equal(2L, CLng(Gui.Sql("SELECT COUNT(*) FROM 人事档案 WHERE 合同年限=3")))
                    Assert.Equal("张三001", L.Dv1(0)("爱好"))
                End Sub)
    End Sub
    ' Clicks the link Text of FrmMain's topic bar Bar.
    Friend Shared Sub Topic(ByVal Bar As String, ByVal Text As String)
        For Each c As Control In fentalix.My.MyProject.Forms.FrmMain.Controls.Find(Bar, True)(0).Controls
            If TypeOf c Is LinkLabel AndAlso c.Text = Text Then GetType(LinkLabel).GetMethod("OnLinkClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, New Object() {New LinkLabelLinkClickedEventArgs(CType(c, LinkLabel).Links(0))})
        Next
    End Sub

    ' Adds (Name, type) in Frm人事项目 through 新增 → Frm人事项目_子项.
    Private Shared Sub NewItem(ByVal f As Frm人事项目, ByVal Name As String, ByVal Type As String)
        Gui.OnShow(Of Frm人事项目_子项)(Sub(s)
                                            s.CmbName.Text = Name : s.CmbLx.Text = Type
                                            s.BtnOK.PerformClick()
                                        End Sub)
        f.BtnNew.PerformClick()
    End Sub

    ' P10: two custom fields added (a taken name refused), one renamed keeping its data, one dropped; the list shows them.
    <Fact>
    Public Sub P10_CustomFieldsAddRenameDrop_RefusesTakenName()
        Gui.Run(Sub()
                    Assert.True(Gui.Login())
                    Gui.Sql("INSERT INTO 人事档案(职员代码,职员姓名) VALUES ('001','张三')")
                    Gui.OnShow(Of Frm人事项目)(Sub(f)
                                                   NewItem(f, "工号卡", "文本") : NewItem(f, "车位", "整数") : NewItem(f, "职员姓名", "文本")
                                                   Gui.Sql("UPDATE 人事档案 SET 工号卡='K1'")
                                                   f.C1FlexGrid1.Row = f.C1FlexGrid1.FindRow("工号卡", 1, 0, True, True, True)
                                                   Gui.OnShow(Of Frm人事项目_子项)(Sub(s)
                                                                                       s.CmbName.Text = "门禁卡"
                                                                                       s.BtnOK.PerformClick()
                                                                                   End Sub)
                                                   f.BtnModify.PerformClick()
                                                   f.C1FlexGrid1.Row = f.C1FlexGrid1.FindRow("车位", 1, 0, True, True, True)
                                                   f.BtnDelete.PerformClick()
                                                   f.BtnOK.PerformClick()
                                               End Sub)
                    Topic("人事管理", "人事项目")
                    Assert.Equal("K1", Gui.Sql("SELECT 门禁卡 FROM 人事档案"))
                    Assert.Equal(2L, CLng(Gui.Sql("SELECT COUNT(*) FROM 列属性 WHERE 所属窗体='人事档案' AND 列名 IN ('门禁卡','工号卡','车位','职员姓名')")))
                    Dim L = PersonnelTests.Open("人事档案")
                    Assert.True(L.MyTable.Columns.Contains("门禁卡"))
                    Assert.False(L.MyTable.Columns.Contains("车位"))
                End Sub)
    End Sub
    ' Imports the sheet File into 人事档案 through 导入 → Frm导入 (打开... and 确定).
    Private Shared Sub Import(ByVal L As Frm人事报表, ByVal File As String)
        Gui.OnShow(Of Frm导入)(Sub(f)
                                   Gui.OnFile(File)
                                   f.BtnOpen.PerformClick()
                                   f.BtnOK.PerformClick()
                               End Sub)
        L.导入.PerformClick()
    End Sub

    ' G7/P7: the list exported to .xls is imported into a new account; a second import adds no duplicates.
    <Fact>
    Public Sub G7_P7_ExportedSheetImportsIntoANewAccount()
        Gui.Run(Sub()
                    Dim L = TwoPeople()
                    Dim File As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName() & ".xls")
                    Gui.OnFile(File)
                    L.导出.PerformClick()
                    Dim Sheet = New C1.C1Excel.C1XLBook
                    Sheet.Load(File)
                    Assert.Equal("李四", Sheet.Sheets(0)(2, L.C1FlexGrid1.Cols.IndexOf("职员姓名") - 1).Value)
                    Assert.True(Gui.Login())
                    L = PersonnelTests.Open("人事档案")
                    Import(L, File)
                    Import(L, File)
                    Assert.Equal(2L, CLng(Gui.Sql("SELECT COUNT(*) FROM 人事档案")))
                    Assert.Equal(#5/1/1990#, CDate(Gui.Sql("SELECT 出生年月 FROM 人事档案 WHERE 职员代码='002'")))
                    Assert.Equal(2L, CLng(Gui.Sql("SELECT COUNT(*) FROM 工资表")))
                    Assert.Equal(2, L.Dv1.Count)
                End Sub)
    End Sub
    ' P7: 确定 without a sheet is refused; a sheet whose 出生年月 is not a date imports nothing.
    <Fact>
    Public Sub P7_ImportRefusesNoSheetAndABadDate()
        Gui.Run(Sub()
                    Assert.True(Gui.Login())
                    Dim Book As New C1.C1Excel.C1XLBook
                    Book.Sheets(0)(0, 0).Value = "职员代码" : Book.Sheets(0)(0, 1).Value = "出生年月"
                    Book.Sheets(0)(1, 0).Value = "009" : Book.Sheets(0)(1, 1).Value = "明年"
                    Dim File As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName() & ".xls")
                    Book.Save(File)
                    Dim L = PersonnelTests.Open("人事档案")
                    Dim Open As Boolean
                    Gui.OnShow(Of Frm导入)(Sub(f)
                                               f.BtnOK.PerformClick()
                                               Open = f.Visible
                                               f.Close()
                                           End Sub)
                    L.导入.PerformClick()
                    Assert.True(Open)
                    Import(L, File)
                    Assert.Equal(0L, CLng(Gui.Sql("SELECT COUNT(*) FROM 人事档案")))
                End Sub)
    End Sub
End Class
