Imports System.IO
Imports fentalix

' The organisation jobs: the department tree and the basic-data lists, from FrmMain's 组织机构 links.
Public Class OrganisationTests
    ''' <summary>
    ''' Short name for the program's form collection, used to reach FrmMain's links.
    ''' </summary>
    Private Shared ReadOnly Property F As fentalix.My.MyProject.MyForms
        Get
            Return fentalix.My.MyProject.Forms
        End Get
    End Property

    ' Adds a department through 增加 → FrmBM_Sub; Root makes it a top-level one.
    Private Shared Sub AddDept(ByVal t As Frm树型项目, ByVal Code As String, ByVal Name As String, Optional ByVal Root As Boolean = False)
        ' The handler is registered before 增加 is pressed, so it fills the FrmBM_Sub that the click
        ' opens; index 0 of ComboBox1 is the top-level choice.
        Gui.OnShow(Of FrmBM_Sub)(Sub(b)
                                     b.TextBox1.Text = Code : b.TextBox2.Text = Name
                                     If Root Then b.ComboBox1.SelectedIndex = 0
                                     b.BtnOK.PerformClick()
                                 End Sub)
        t.BtnAdd.PerformClick()
    End Sub

    ' 部门管理 adds, renames, moves up and deletes (with its children) departments, saved at once.
    <Fact>
    Public Sub DepartmentTreeAddRenameMoveDelete()
        Gui.Run(Sub()
                    SystemTests.Start()
                    ' Both are filled inside the window's handler and checked only after Gui.Click
                    ' returns.
                    Dim Parent As Object = Nothing, Renamed As Object = Nothing
                    ' BeginInvoke runs the whole sequence once the tree window is shown; each
                    ' button saves at once, so 部门 can be queried in the middle of the sequence.
                    Gui.OnShow(Of Frm树型项目)(Sub(t) t.BeginInvoke(Sub()
                                                                      AddDept(t, "01", "总部")
                                                                      AddDept(t, "0101", "财务部")
                                                                      AddDept(t, "010101", "出纳")
                                                                      ' 02 goes in as a top-level department, a sibling of
                                                                      ' 01.
                                                                      AddDept(t, "02", "生产部", True)
                                                                      t.BtnUp.PerformClick()
                                                                      ' After the move up, 02's parent is read from 部门;
                                                                      ' the assertion expects it to be "01".
                                                                      Parent = Gui.Sql("SELECT 上级代码 FROM 部门 WHERE 部门代码='02'")
                                                                      ' The first child of the first root is expected to
                                                                      ' be 0101, the row whose rename is checked below.
                                                                      t.TreeView1.SelectedNode = t.TreeView1.Nodes(0).Nodes(0)
                                                                      Gui.OnShow(Of FrmBM_Sub)(Sub(b)
                                                                                                   b.TextBox2.Text = "会计部"
                                                                                                   b.BtnOK.PerformClick()
                                                                                               End Sub)
                                                                      ' BtnModify reopens FrmBM_Sub with only the name
                                                                      ' changed, so code 0101 stays and its name becomes
                                                                      ' 会计部.
                                                                      t.BtnModify.PerformClick()
                                                                      Renamed = Gui.Sql("SELECT 部门名称 FROM 部门 WHERE 部门代码='0101'")
                                                                      t.TreeView1.SelectedNode = t.TreeView1.Nodes(0)
                                                                      ' Deleting root 01 has to take its whole subtree:
                                                                      ' the final count of 0 needs 0101, 010101 and also
                                                                      ' 02, which sits under 01 after the move.
                                                                      t.BtnDel.PerformClick()
                                                                      t.Close()
                                                                  End Sub))
                    Gui.Click(F.FrmMain.部门管理)
                    Assert.Equal("01", Parent)
                    Assert.Equal("会计部", Renamed)
                    Assert.Equal(0, CInt(Gui.Sql("SELECT COUNT(*) FROM 部门")))
                End Sub)
    End Sub

    ' The department dialog refuses an empty or taken code and an empty or taken name.
    <Fact>
    Public Sub DepartmentDialogRefusesEmptyAndTakenCodesAndNames()
        Gui.Run(Sub()
                    SystemTests.Start()
                    ' A single root department whose code 01 and name 总部 are both already taken
                    ' for the tries below.
                    Gui.Sql("INSERT INTO 部门(部门代码,部门名称,上级代码,节点位置) VALUES ('01','总部','',0)")
                    Dim Open As New List(Of Boolean)
                    Gui.OnShow(Of Frm树型项目)(Sub(t) t.BeginInvoke(Sub()
                                                                      ' Nested BeginInvoke: the loop runs inside the open
                                                                      ' FrmBM_Sub and presses OK four times on one dialog
                                                                      ' instead of reopening it.
                                                                      Gui.OnShow(Of FrmBM_Sub)(Sub(b) b.BeginInvoke(Sub()
                                                                                                                      ' Four cases in order: empty code, taken code 01,
                                                                                                                      ' empty name, taken name 总部; each pairs one bad
                                                                                                                      ' field with a good other one.
                                                                                                                      For Each p As String() In {New String() {"", "甲"}, New String() {"01", "甲"}, New String() {"02", ""}, New String() {"02", "总部"}}
                                                                                                                          b.TextBox1.Text = p(0) : b.TextBox2.Text = p(1)
                                                                                                                          b.BtnOK.PerformClick()
                                                                                                                          ' A refused OK leaves the dialog open, so Visible is
                                                                                                                          ' expected to be True after each try.
                                                                                                                          Open.Add(b.Visible)
                                                                                                                      Next
                                                                                                                      ' Closing the dialog by hand lets BtnAdd return so
                                                                                                                      ' the tree window can close.
                                                                                                                      b.Close()
                                                                                                                  End Sub))
                                                                      t.BtnAdd.PerformClick()
                                                                      t.Close()
                                                                  End Sub))
                    Gui.Click(F.FrmMain.部门管理)
                    Assert.Equal({True, True, True, True}, Open.ToArray)
                    ' Only the 总部 row remains, so none of the four tries was stored.
                    Assert.Equal(1, CInt(Gui.Sql("SELECT COUNT(*) FROM 部门")))
                End Sub)
    End Sub

    ' 基础资料 adds a value to a list and saves the list in its order.
    <Fact>
    Public Sub ListValueIsAddedAndSaved()
        Gui.Run(Sub()
                    SystemTests.Start()
                    ' Counted before the window opens, to work out the new value's expected 排序.
                    Dim Before As Integer = CInt(Gui.Sql("SELECT COUNT(*) FROM 基础资料 WHERE 选项卡='人员类别'"))
                    Gui.OnShow(Of Frm基础资料)(Sub(d) d.BeginInvoke(Sub()
                                                                      ' The node is found by its key 人员类别 under the first
                                                                      ' root node.
                                                                      d.TreeView1.SelectedNode = d.TreeView1.Nodes(0).Nodes("人员类别")
                                                                      d.新增.PerformClick()
                                                                      ' 新增 appends a row, so the last row is the new one;
                                                                      ' column 1 takes the value.
                                                                      d.C1FlexGrid1(d.C1FlexGrid1.Rows.Count - 1, 1) = "实习生"
                                                                      d.保存.PerformClick()
                                                                      d.Close()
                                                                  End Sub))
                    Gui.Click(F.FrmMain.基础资料)
                    ' 排序 continues the list: with 5 stored values before, the new one must carry
                    ' 6.
                    Assert.Equal(Before + 1, CInt(Gui.Sql("SELECT 排序 FROM 基础资料 WHERE 选项卡='人员类别' AND 项目值='实习生'")))
                End Sub)
    End Sub

    ' A category is added (an empty name refused), renamed with its values, and deleted.
    <Fact>
    Public Sub CategoryAddRenameDelete_RefusesEmptyName()
        Gui.Run(Sub()
                    SystemTests.Start()
                    Dim Counts As New List(Of Integer)
                    ' This handler runs as the window shows, without BeginInvoke;
                    ' PersonnelToolsTests.Typed supplies the name before each category button is
                    ' pressed.
                    Gui.OnShow(Of Frm基础资料)(Sub(d)
                                                 ' The empty name comes first and must add nothing;
                                                 ' 职称等级 follows and is added.
                                                 For Each Name In {"", "职称等级"}
                                                     PersonnelToolsTests.Typed(Name)
                                                     d.新增分类.PerformClick()
                                                     ' Counted after each try: 0 after the empty name, 1
                                                     ' after 职称等级.
                                                     Counts.Add(CInt(Gui.Sql("SELECT COUNT(*) FROM 基础资料 WHERE 选项卡='职称等级'")))
                                                 Next
                                                 PersonnelToolsTests.Typed("技术等级")
                                                 d.修改分类.PerformClick()
                                                 ' The rename moves the category's row to 技术等级, so
                                                 ' this count is 1.
                                                 Counts.Add(CInt(Gui.Sql("SELECT COUNT(*) FROM 基础资料 WHERE 选项卡='技术等级'")))
                                                 d.删除分类.PerformClick()
                                                 ' Deleting the category removes its row, bringing
                                                 ' the count back to 0.
                                                 Counts.Add(CInt(Gui.Sql("SELECT COUNT(*) FROM 基础资料 WHERE 选项卡='技术等级'")))
                                                 d.Close()
                                             End Sub)
                    Gui.Click(F.FrmMain.基础资料)
                    Assert.Equal(New Integer() {0, 1, 1, 0}, Counts.ToArray)
                End Sub)
    End Sub

    ' A list exported to .xls imports back (appended), and saves.
    <Fact>
    Public Sub ExportedListImportsBack()
        Gui.Run(Sub()
                    SystemTests.Start()
                    ' The expected total after the import is double this count.
                    Dim Before As Integer = CInt(Gui.Sql("SELECT COUNT(*) FROM 基础资料 WHERE 选项卡='人员类别'"))
                    ' The .xls goes to the working folder under the list's name; the same path
                    ' serves export and import.
                    Dim Xls As String = Path.Combine(Directory.GetCurrentDirectory(), "人员类别.xls")
                    Gui.OnShow(Of Frm基础资料)(Sub(d) d.BeginInvoke(Sub()
                                                                      d.TreeView1.SelectedNode = d.TreeView1.Nodes(0).Nodes("人员类别")
                                                                      ' Handed over before 导出 so the export writes to Xls.
                                                                      Gui.OnFile(Xls)
                                                                      d.导出.PerformClick()
                                                                      ' The import window's steps are registered before 导入
                                                                      ' opens it: the file is handed over again for
                                                                      ' BtnOpen, then BtnOK imports.
                                                                      Gui.OnShow(Of Frm导入)(Sub(i) i.BeginInvoke(Sub()
                                                                                                                    Gui.OnFile(Xls)
                                                                                                                    i.BtnOpen.PerformClick()
                                                                                                                    i.BtnOK.PerformClick()
                                                                                                                End Sub))
                                                                      d.导入.PerformClick()
                                                                      ' 保存 stores the appended rows; without it the count
                                                                      ' below would not change.
                                                                      d.保存.PerformClick()
                                                                      d.Close()
                                                                  End Sub))
                    Gui.Click(F.FrmMain.基础资料)
                    Assert.True(File.Exists(Xls))
                    ' Import appends rather than replaces: 4 stored values become 8 after export,
                    ' import and save.
                    Assert.Equal(2 * Before, CInt(Gui.Sql("SELECT COUNT(*) FROM 基础资料 WHERE 选项卡='人员类别'")))
                End Sub)
    End Sub
End Class
