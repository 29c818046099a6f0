Imports System.Reflection

''' <summary>
''' Drives real forms of the program after login, through the same event paths a user's click or key
''' would take, and checks what reaches the database or the screen.
''' </summary>
Public Class StandInJobTests
    ' A click on a link of one of FrmMain's topic bars, as the user makes it.
    Friend Shared Sub ClickTopic(ByVal bar As Control, ByVal text As String)
        ' First throws if no link on that bar has exactly this text, so a renamed link fails the
        ' test here rather than silently doing nothing.
        Dim l As LinkLabel = bar.Controls.OfType(Of LinkLabel).First(Function(x) x.Text = text)
        ' OnLinkClicked is protected, so it is reached by reflection; the args carry the label's
        ' first link, so a handler that reads e.Link gets a real one.
        GetType(LinkLabel).GetMethod("OnLinkClicked", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(l, {New LinkLabelLinkClickedEventArgs(l.Links(0))})
    End Sub

    ' A key pressed on a control, as the keyboard sends it: dialog keys first, then KeyDown.
    Friend Shared Sub Press(ByVal c As Control, ByVal k As Keys)
        ' &H100 is the Windows WM_KEYDOWN message with the key code in wParam; reading c.Handle
        ' also creates the control's window if it has none yet.
        Dim m As Message = Message.Create(c.Handle, &H100, New IntPtr(k), IntPtr.Zero)
        ' PreProcessMessage gives the control and its parents the chance to take the key as a
        ' dialog or command key (Enter, F4 and the like); only when none of them does is OnKeyDown
        ' raised, so a key is handled one way or the other, not both.
        If Not c.PreProcessMessage(m) Then GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {New KeyEventArgs(k)})
    End Sub

    ' Text typed into a grid cell: the first key starts the cell's editor, the rest goes into it, Enter ends the edit.
    Private Shared Sub Typing(ByVal g As Control, ByVal s As String)
        ' s must be non-empty: s(0) throws on "". For "2.5" the key press sends "2".
        GetType(Control).GetMethod("OnKeyPress", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(g, {New KeyPressEventArgs(s(0))})
        ' The editor is taken as the grid's first visible TextBox child, and ".5" is appended
        ' after the "2" already in it; First throws if no editor is showing.
        g.Controls.OfType(Of TextBox).First(Function(t) t.Visible).AppendText(s.Substring(1))
        Press(g, Keys.Enter)
    End Sub

    ' An item of a menu or toolbar, found by its text, clicked.
    Private Shared Sub ClickItem(ByVal items As ToolStripItemCollection, ByVal text As String)
        ' Mnemonic markers are stripped before comparing, so "&导出" matches the caller's "导出".
        items.Cast(Of ToolStripItem).First(Function(x) x.Text.Replace("&", "") = text).PerformClick()
    End Sub

    ''' <summary>
    ''' The name is recorded before the form closes, so the list keeps the order in which the forms
    ''' appeared.
    ''' </summary>
    Private Shared Sub Shut(ByVal f As Form, ByVal name As String, ByVal opened As List(Of String))
        opened.Add(name)
        f.Close()
    End Sub

    ' Every form of the program opens after login: its designer finds its resources and its Load runs.
    <Fact>
    Public Sub EveryFormOpens()
        Gui.Run(Sub()
                    Assert.True(Gui.Login())
                    Dim bad As New List(Of String)
                    ' Walks every type in the program's assembly, found through FrmMain.
                    For Each t As Type In GetType(fentalix.FrmMain).Assembly.GetTypes()
                        ' Abstract types cannot be created, the forms whose names start with
                        ' "FrmM" (such as FrmMain and FrmMdi) are skipped, and so is the login
                        ' form.
                        If Not GetType(Form).IsAssignableFrom(t) OrElse t.IsAbstract OrElse t.Name.StartsWith("FrmM") OrElse t Is GetType(fentalix.FrmLogin) Then Continue For
                        Try
                            ' Needs a public parameterless constructor; a form without one throws
                            ' here and is listed like any other failure.
                            Dim f As Form = Activator.CreateInstance(t)
                            f.Show()
                            ' Lets the messages queued by Show, Load among them, run before the
                            ' form is closed.
                            Application.DoEvents()
                            f.Close()
                        Catch ex As Exception
                            ' GetBaseException reaches the innermost cause of a wrapped exception;
                            ' failures are collected so one run reports every broken form, not
                            ' only the first.
                            bad.Add(t.Name & ": " & ex.GetBaseException.Message)
                        End Try
                    Next
                    Assert.Empty(bad)
                End Sub)
    End Sub

    ' 工价: a row added and filled in its cells (产品 and 工序 picked from their trees, 工价 typed) is saved.
    <Fact>
    Public Sub PriceRowIsEditedInCellsAndSaved()
        Gui.Run(Sub()
                    Assert.True(Gui.Login())
                    ' Each tree gets a single root node (empty 上级代码, position 0), which is what
                    ' Nodes(0) later picks.
                    Sql("INSERT INTO 产品(产品代码,产品名称,上级代码,节点位置) VALUES ('1','螺丝','',0)")
                    Sql("INSERT INTO 工序(工序代码,工序名称,上级代码,节点位置) VALUES ('1','车削','',0)")
                    Gui.OnShow(Of fentalix.Frm工价设置)(
                        Sub(f)
                            ' The loop below edits row 1, so the added row is expected right under
                            ' the header row.
                            f.BtnAdd.PerformClick()
                            Dim g = f.C1FlexGrid1
                            For Each c As String In {"产品", "工序"}
                                g.Row = 1 : g.Col = g.Cols(c).Index
                                ' F2 starts editing the cell, which puts the column's editor into
                                ' play.
                                Press(g, Keys.F2)
                                ' The cast fails if the column's editor is not a
                                ' C1DropDownControl.
                                Dim dd As C1.Win.C1Input.C1DropDownControl = g.Cols(c).Editor
                                ' F4 drops the list down, and its DropDownForm holds the tree.
                                Press(dd, Keys.F4)
                                Dim tree As TreeView = dd.DropDownForm.Controls.OfType(Of TreeView).First
                                tree.SelectedNode = tree.Nodes(0)
                                ' Enter on the tree takes the selected node; Enter on the grid
                                ' then commits the cell.
                                Press(tree, Keys.Enter)
                                Press(g, Keys.Enter)
                            Next
                            g.Row = 1 : g.Col = g.Cols("工价").Index
                            Typing(g, "2.5")
                            ' Saving and closing are posted to run after this show callback
                            ' returns, not inside it.
                            f.BeginInvoke(Sub()
                                              f.BtnSave.PerformClick()
                                              f.Close()
                                          End Sub)
                        End Sub)
                    ClickTopic(fentalix.My.MyProject.Forms.FrmMain.工资菜单, "工价")
                    ' The array comparison goes element by element; the price is turned into a
                    ' string to match "2.5".
                    Assert.Equal({"螺丝", "车削", "2.5"}, {Sql("SELECT 产品 FROM 工价"), Sql("SELECT 工序 FROM 工价"), Sql("SELECT 工价 FROM 工价").ToString})
                End Sub)
    End Sub

    ' FrmMain's navigator, a link label, a topic-bar link and a menu item, and a form's toolbar, open what their handlers say.
    <Fact>
    Public Sub NavigationOpensWhatItsHandlersSay()
        Gui.Run(Sub()
                    Assert.True(Gui.Login())
                    Dim Forms = fentalix.My.MyProject.Forms, m = Forms.FrmMain, opened As New List(Of String)
                    ' Picking row 1 of the navigator is expected to bring Panel2 to the front,
                    ' which is child index 0 in z-order.
                    m.MySelItem.Row = 1
                    Assert.Equal(0, m.Panel2.Parent.Controls.GetChildIndex(m.Panel2))
                    Click(m.招聘计划)
                    Assert.True(Forms.Frm人事报表.Visible)
                    Assert.Equal("招聘计划", Forms.Frm人事报表.Text)
                    Assert.Same(Forms.FrmMdi, Forms.Frm人事报表.MdiParent)
                    Gui.OnShow(Of fentalix.Frm列属性)(Sub(f) Shut(f, "列属性", opened))
                    ClickItem(Forms.Frm人事报表.C1ToolBar1.Items, "列属性")
                    ' The tree form is recorded by its own caption, so the expected "工序" checks
                    ' that the link titled it.
                    Gui.OnShow(Of fentalix.Frm树型项目)(Sub(f) Shut(f, f.Text, opened))
                    ClickTopic(m.工资菜单, "工序")
                    Gui.OnShow(Of fentalix.FrmAbout)(Sub(f) Shut(f, "关于", opened))
                    ' Items(1) is the second top-level menu; its last visible entry is expected to
                    ' open FrmAbout.
                    CType(m.C1MainMenu1.Items(1), ToolStripMenuItem).DropDownItems.Cast(Of ToolStripItem).Last(Function(x) x.Available).PerformClick()
                    Assert.Equal({"列属性", "工序", "关于"}, opened)
                End Sub)
    End Sub

    ' 人员变动: an employee moved to a department picked from the drop-down tree of 变动后部门.
    <Fact>
    Public Sub TransferPicksTheNewDepartmentFromTheTree()
        Gui.Run(Sub()
                    Assert.True(Gui.Login())
                    ' TreeNodeCollection.Find matches node names, not text, searching all levels,
                    ' so 销售部 is found under 总部 only if its node is named 销售部; (0) throws if none
                    ' is.
                    Sql("INSERT INTO 部门(部门代码,部门名称,上级代码,节点位置) VALUES ('01','总部','',0),('0101','生产部','01',0),('0102','销售部','01',1)")
                    Sql("INSERT INTO 人事档案(职员代码,职员姓名,部门) VALUES ('001','张三','生产部')")
                    Dim Forms = fentalix.My.MyProject.Forms
                    ' Ticks the only employee, in grid row 1, and confirms the selection.
                    Gui.OnShow(Of fentalix.Frm人员选择)(Sub(f)
                                                        f.C1FlexGrid1.Rows(1)("选中") = True
                                                        f.BtnOK.PerformClick()
                                                    End Sub)
                    Gui.OnShow(Of fentalix.Frm人员变动)(
                        Sub(f) f.BeginInvoke(Sub()
                                                 f.BtnAdd.PerformClick()
                                                 f.部门变动.Checked = True
                                                 Press(f.变动后部门, Keys.F4)
                                                 Dim tree As TreeView = f.变动后部门.DropDownForm.Controls.OfType(Of TreeView).First
                                                 tree.SelectedNode = tree.Nodes.Find("销售部", True)(0)
                                                 Press(tree, Keys.Enter)
                                                 f.BtnOK.PerformClick()
                                             End Sub))
                    Click(Forms.FrmMain.人员变动)
                    Forms.Frm人事报表.新增.PerformClick()
                    Assert.Equal("销售部", Sql("SELECT 部门 FROM 人事档案"))
                    ' One assertion checks both the before and after departments stored for the
                    ' move.
                    Assert.Equal("生产部>销售部", Sql("SELECT 变动前部门 FROM 人员变动") & ">" & Sql("SELECT 变动后部门 FROM 人员变动"))
                End Sub)
    End Sub

    ' 账套备份 zips the open account into a .HIB and stamps the day (a #date# literal); 账套恢复 unzips it and opens it.
    <Fact>
    Public Sub BackupMakesAnArchiveThatRestores()
        Gui.Run(Sub()
                    Assert.True(Gui.Login())
                    Dim m = fentalix.My.MyProject.Forms.FrmMain
                    Sql("INSERT INTO 部门(部门代码,部门名称) VALUES ('9','备份前')")
                    ' A random folder keeps the archive and restored files apart from other runs.
                    Dim dir As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
                    IO.Directory.CreateDirectory(dir)
                    Gui.OnFile(IO.Path.Combine(dir, "b.HIB"))
                    Click(m.账套备份)
                    Assert.Equal(Date.Today, Sql("SELECT 最后备份日期 FROM 账套设置"))
                    Gui.OnFile(IO.Path.Combine(dir, "b.HIB"))
                    Click(m.账套恢复)
                    ' After restore, the connection points at Account.HIS beside the archive.
                    Assert.Equal(IO.Path.Combine(dir, "Account.HIS"), fentalix.My.MyProject.Forms.FrmLogin.SystemCon.DataSource)
                    ' The row inserted before the backup must come back from the restored account.
                    Assert.Equal("备份前", Sql("SELECT 部门名称 FROM 部门 WHERE 部门代码='9'"))
                End Sub)
    End Sub

    ' 基础资料: a value list exported to .xls reads back through the import dialog, one new grid row per sheet row.
    <Fact>
    Public Sub ListExportedToXlsReadsBack()
        Gui.Run(Sub()
                    Assert.True(Gui.Login())
                    Dim xls As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName() & ".xls")
                    ' VB gives each name its own new List here, so before and after are separate
                    ' lists.
                    Dim before, after As New List(Of String)
                    Gui.OnShow(Of fentalix.Frm导入)(Sub(f) f.BeginInvoke(Sub()
                                                                          ' The same .xls path is handed to the import dialog
                                                                          ' that the export wrote to.
                                                                          Gui.OnFile(xls)
                                                                          f.BtnOpen.PerformClick()
                                                                          f.BtnOK.PerformClick()
                                                                      End Sub))
                    Gui.OnShow(Of fentalix.Frm基础资料)(
                        Sub(f) f.BeginInvoke(Sub()
                                                 Dim g = f.C1FlexGrid1
                                                 For r As Integer = 1 To g.Rows.Count - 1 : before.Add(g(r, 1)) : Next
                                                 Gui.OnFile(xls)
                                                 ClickItem(f.C1ToolBar1.Items, "导出")
                                                 ClickItem(f.C1ToolBar1.Items, "导入")
                                                 ' Imported rows are appended after the existing
                                                 ' ones, so reading from before.Count + 1 picks up
                                                 ' only the new rows; equality then means one row per
                                                 ' sheet row, in the same order.
                                                 For r As Integer = before.Count + 1 To g.Rows.Count - 1 : after.Add(g(r, 1)) : Next
                                                 f.Close()
                                             End Sub))
                    ClickTopic(fentalix.My.MyProject.Forms.FrmMain.人事管理, "人员类别")
                    ' Without this check, two empty lists would pass the equality below.
                    Assert.NotEmpty(before)
                    Assert.Equal(before, after)
                End Sub)
    End Sub

    ' With no dongle the dongle's menu items stay hidden, and activating one from a .cert file licenses nothing.
    <Fact>
    Public Sub DongleItemsBehaveAsWithNoDongle()
        Gui.Run(Sub()
                    Assert.True(Gui.Login())
                    Dim Forms = fentalix.My.MyProject.Forms, m = Forms.FrmMain
                    ' help is a lazy query, so it is evaluated again at 427 and sees the menu as
                    ' it is after activation.
                    Dim help = CType(m.C1MainMenu1.Items(1), ToolStripMenuItem).DropDownItems.Cast(Of ToolStripItem)
                    Assert.DoesNotContain(help, Function(x) x.Available AndAlso (x.Text = "显示产品编号" OrElse x.Text = "激活加密狗"))
                    Dim cert As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName() & ".cert")
                    ' An arbitrary certificate body.
                    IO.File.WriteAllText(cert, "0123456789ABCDEF")
                    Gui.OnFile(cert)
                    m.激活加密狗.PerformClick()
                    Assert.NotEqual("软件已授权", Forms.FrmMdi.授权状态.Text)
                    Assert.DoesNotContain(help, Function(x) x.Available AndAlso x.Text = "显示产品编号")
                End Sub)
    End Sub

    ' 人事档案: the bound list shows the file in its stored order (DataView.Sort), and 修改 opens the selected employee.
    <Fact>
    Public Sub PersonnelListIsSortedAndOpensTheSelectedRow()
        Gui.Run(Sub()
                    Assert.True(Gui.Login())
                    Sql("INSERT INTO 人事档案(职员代码,职员姓名) VALUES ('001','甲'),('002','乙'),('003','丙')")
                    Sql("INSERT INTO 排序(所属窗体,排序结果) VALUES ('人事档案','职员代码 DESC')")
                    Dim Forms = fentalix.My.MyProject.Forms, g = Forms.Frm人事报表.C1FlexGrid1
                    Click(Forms.FrmMain.人事档案)
                    Forms.Frm人事报表.刷新.PerformClick()
                    ' Row 0 is the header, so rows 1 to Count - 1 are the data rows; with 职员代码
                    ' DESC they read 003, 002, 001.
                    Assert.Equal({"003", "002", "001"}, Enumerable.Range(1, g.Rows.Count - 1).Select(Function(r) g.GetDataDisplay(r, g.Cols("职员代码").Index)))
                    Dim shown As New List(Of String)
                    Gui.OnShow(Of fentalix.Frm个人信息)(Sub(f)
                                                        For r As Integer = 0 To f.C1FlexGrid1.Rows.Count - 1
                                                            For c As Integer = 0 To f.C1FlexGrid1.Cols.Count - 1
                                                                shown.Add(f.C1FlexGrid1.GetDataDisplay(r, c))
                                                            Next
                                                        Next
                                                        f.Close()
                                                    End Sub)
                    ' Row 2 is the second data row, 002 (乙) in this order, so 修改 must show 乙; 甲
                    ' sits in row 3 and must not appear.
                    g.Row = 2
                    Forms.Frm人事报表.修改.PerformClick()
                    Assert.Contains("乙", shown)
                    Assert.DoesNotContain("甲", shown)
                End Sub)
    End Sub
End Class
