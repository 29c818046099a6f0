Imports fentalix

' The personnel jobs and the list tools in Frm人事报表, from FrmMain's links.
Public Class PersonnelTests
    ' Opens the list window in a mode through FrmMain's link of that name (a fresh window).
    Friend Shared Function Open(ByVal Mode As String) As Frm人事报表
        ' Closes at most one Frm人事报表, so the click below has to show a new one. Exit For leaves
        ' the loop right after Close, because closing a form changes Application.OpenForms while
        ' it is being enumerated.
        For Each f As Form In Application.OpenForms
            If TypeOf f Is Frm人事报表 Then f.Close() : Exit For
        Next
        ' Controls.Find searches FrmMain's nested controls for the name Mode, such as "人事档案", and
        ' takes the first match. A name with no control throws on the (0) index before anything is
        ' clicked.
        Gui.Click(fentalix.My.MyProject.Forms.FrmMain.Controls.Find(Mode, True)(0))
        ' Lets the messages queued by the click run before the form instance is read back.
        Application.DoEvents()
        ' Returns the My.Forms default instance of Frm人事报表, which the callers then use as the list
        ' opened by the click.
        Return fentalix.My.MyProject.Forms.Frm人事报表
    End Function

    ' Runs work from the dialog's own message loop, where the boxes it shows get answered.
    Friend Shared Sub Later(ByVal f As Form, ByVal work As Action)
        ' BeginInvoke posts work to f's message queue and returns at once. The show handler that
        ' calls this can therefore finish, and work runs later on the UI thread inside the
        ' dialog's own loop. Message boxes that work raises are answered there, and work has to
        ' close f itself for the opening click to return.
        f.BeginInvoke(work)
    End Sub

    ' Types Value into the record's value cell right of the label "Name：".
    Friend Shared Sub SetCell(ByVal f As Frm个人信息, ByVal Name As String, ByVal Value As Object)
        ' Row-major scan that treats columns 0, 2 and 4 as label columns, each with its value one
        ' column to the right. For example, a label "部门：" at (0,4) puts the value at (0,5), the
        ' cell DepartmentPickedInTheCellIsSaved edits. The first match wins.
        For r As Integer = 0 To f.C1FlexGrid1.Rows.Count - 1
            For c As Integer = 0 To 4 Step 2
                ' The label must match the display text exactly, including the full-width colon
                ' "：" appended to Name.
                If f.C1FlexGrid1.GetDataDisplay(r, c) = Name & "：" Then f.C1FlexGrid1(r, c + 1) = Value : Exit Sub
            Next
        Next
        ' A missing label fails loudly with its name, rather than letting a test go on with a
        ' field left blank.
        Throw New Exception("no cell " & Name)
    End Sub

    ''' <summary>
    ''' Uses the same label scan as SetCell, but reads the value cell's display text, so formatted
    ''' values come back as shown. It returns Nothing when no label matches, whereas SetCell throws.
    ''' </summary>
    Friend Shared Function GetCell(ByVal f As Frm个人信息, ByVal Name As String) As String
        For r As Integer = 0 To f.C1FlexGrid1.Rows.Count - 1
            For c As Integer = 0 To 4 Step 2
                If f.C1FlexGrid1.GetDataDisplay(r, c) = Name & "：" Then Return f.C1FlexGrid1.GetDataDisplay(r, c + 1)
            Next
        Next
        Return Nothing
    End Function

    ' Adds employees through 新增 → Frm个人信息 → 保存, one save per (代码, 姓名, 人员类别, 部门).
    Friend Shared Sub AddPeople(ByVal List As Frm人事报表, ParamArray People()() As String)
        ' The handler is registered before 新增 is clicked, because that click does not return until
        ' the record dialog closes. Every person is typed into the same dialog instance and saved
        ' in turn, so each save overwrites the previous entry's four cells. 岗位 and 出生年月 are the
        ' same for everyone. Closing the dialog at the end lets 新增's click return.
        Gui.OnShow(Of Frm个人信息)(Sub(f) Later(f, Sub()
                                                          For Each p In People
                                                              ' Each entry must have at least four strings, taken
                                                              ' in the order 代码, 姓名, 人员类别, 部门. An empty 姓名 still
                                                              ' gets typed, which is how
                                                              ' AddEmployees_RefusesMissingFieldAndDuplicateCode
                                                              ' feeds the refusal case.
                                                              SetCell(f, "职员代码", p(0)) : SetCell(f, "职员姓名", p(1)) : SetCell(f, "人员类别", p(2)) : SetCell(f, "部门", p(3))
                                                              SetCell(f, "岗位", "职员") : SetCell(f, "出生年月", "1990-05-01")
                                                              f.保存.PerformClick()
                                                          Next
                                                          f.Close()
                                                      End Sub))
        ' Clicked only after the handler above is in place, so the dialog is filled as soon as it
        ' shows.
        List.新增.PerformClick()
    End Sub

    ''' <summary>
    ''' Encodes a blank 8×8 bitmap as JPEG bytes in memory. The tests use it both as a SQL parameter
    ''' for 相片 and as the contents of a temporary file for the photo menu.
    ''' </summary>
    Friend Shared Function Jpeg() As Byte()
        Dim m As New IO.MemoryStream
        ' Call is needed so that a method can be invoked on a New expression used as a statement.
        Call New Drawing.Bitmap(8, 8).Save(m, Drawing.Imaging.ImageFormat.Jpeg)
        Return m.ToArray
    End Function

    ''' <summary>
    ''' Adds a root 总部 (code '01', empty 上级代码) with 财务部 '0101' and 生产部 '0102' under it. Tests that
    ''' pick a department in a tree or filter by the tree need these rows.
    ''' </summary>
    Private Shared Sub Depts()
        Gui.Sql("INSERT INTO 部门(部门代码,部门名称,上级代码) VALUES ('01','总部',''),('0101','财务部','01'),('0102','生产部','01')")
    End Sub

    ' The department tree, 人员类别 and the pinyin/name search filter the list; the photo follows the row.
    <Fact>
    Public Sub FilterByTreeCategoryAndSearch()
        Gui.Run(Sub()
                    Assert.True(Gui.Login())
                    Depts()
                    Dim L = Open("人事档案")
                    ' Three people: two in 生产部 (002, 003), two 正式员工 (001, 003), and two names, 张三
                    ' and 张明, that both start with pinyin z.
                    AddPeople(L, {"001", "张三", "正式员工", "财务部"}, {"002", "李四", "试用员工", "生产部"}, {"003", "张明", "正式员工", "生产部"})
                    Assert.Equal(3, L.Dv1.Count)
                    ' Selects the second child of the top node's first child. The expected count
                    ' of 2 matches 生产部's two people, 002 and 003.
                    L.TreeView1.SelectedNode = L.TreeView1.Nodes(0).Nodes(0).Nodes(1)
                    Assert.Equal(2, L.Dv1.Count)
                    ' The category filter combines with the tree filter: of 生产部's 002 (试用员工) and
                    ' 003 (正式员工), only 003 remains.
                    L.ComboBox1.SelectedItem = "正式员工"
                    Assert.Equal(1, L.Dv1.Count)
                    ' Selecting the top node drops the department filter while 正式员工 stays, leaving
                    ' 001 and 003.
                    L.TreeView1.SelectedNode = L.TreeView1.Nodes(0)
                    ' "z" matches both remaining names, 张三 and 张明, so the count is 2.
                    L.FindTextBox.Text = "z"
                    Assert.Equal(2, L.Dv1.Count)
                    ' "zm" narrows the list to 张明 alone, so row 0 of Dv1 is 003.
                    L.FindTextBox.Text = "zm"
                    Assert.Equal("003", L.Dv1(0)("职员代码"))
                    L.RadioButton2.Checked = True
                    ' 002 is a 试用员工 and is expected below, so index 0 must lift the 正式员工 filter.
                    L.ComboBox1.SelectedIndex = 0
                    L.FindTextBox.Text = "四"
                    Assert.Equal("002", L.Dv1(0)("职员代码"))
                    ' The photo is written with SQL after the list has loaded. Moving to the row
                    ' next has to bring it into PictureBox1 for 002, the only row while "四" is
                    ' searched.
                    Gui.Sql("UPDATE 人事档案 SET 相片=? WHERE 职员代码='002'", Jpeg())
                    ' Grid row 1 is the first data row and maps to Dv1(0). Row 0 of the grid is
                    ' its header.
                    L.C1FlexGrid1.Row = 1
                    Assert.NotNull(L.PictureBox1.BackgroundImage)
                    ' With the search cleared, both 001 and 002 are listed again. Row 1 now holds
                    ' 001, which has no photo, so the picture box is cleared.
                    L.FindTextBox.Text = ""
                    L.C1FlexGrid1.Row = 1
                    Assert.Null(L.PictureBox1.BackgroundImage)
                End Sub)
    End Sub

    ' Two employees added, with their 工资表 rows; a missing name and a taken 职员代码 are refused.
    <Fact>
    Public Sub AddEmployees_RefusesMissingFieldAndDuplicateCode()
        Gui.Run(Sub()
                    Assert.True(Gui.Login())
                    Dim L = Open("人事档案")
                    ' Four entries but only two valid ones. The third reuses 001's code and the
                    ' fourth has an empty 姓名, so both should be refused.
                    AddPeople(L, {"001", "张三", "正式员工", "财务部"}, {"002", "李四", "试用员工", "生产部"}, {"001", "王五", "正式员工", "财务部"}, {"004", "", "正式员工", "财务部"})
                    Assert.Equal(2L, CLng(Gui.Sql("SELECT COUNT(*) FROM 人事档案")))
                    ' Each saved employee also gets one 工资表 row, so two saves give two rows.
                    Assert.Equal(2L, CLng(Gui.Sql("SELECT COUNT(*) FROM 工资表")))
                    Assert.Equal(2, L.Dv1.Count)
                    ' The typed text "1990-05-01" is stored as a date. The VB literal #5/1/1990#
                    ' reads month first, giving 1 May 1990.
                    Assert.Equal(#5/1/1990#, CDate(Gui.Sql("SELECT 出生年月 FROM 人事档案 WHERE 职员代码='002'")))
                End Sub)
    End Sub

    ' The 部门 cell's in-cell picker (set by the record's cell click): the department picked in its tree
    ' is the cell's value at once, and 保存 files it in 人事档案.部门.
    <Fact>
    Public Sub DepartmentPickedInTheCellIsSaved()
        Gui.Run(Sub()
                    Assert.True(Gui.Login())
                    Depts()
                    Gui.OnShow(Of Frm个人信息)(Sub(f) Later(f, Sub()
                                                               SetCell(f, "职员代码", "001") : SetCell(f, "职员姓名", "张三") : SetCell(f, "人员类别", "正式员工")
                                                               SetCell(f, "岗位", "职员") : SetCell(f, "出生年月", "1990-05-01")
                                                               ' Control.OnKeyDown is protected, so it is fetched
                                                               ' by reflection and invoked to raise KeyDown
                                                               ' directly on whichever control needs the key.
                                                               Dim g = f.C1FlexGrid1, Key = GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                                                               ' Row 0, column 5 is the value cell beside the "部门："
                                                               ' label at (0,4).
                                                               g.Focus() : g.Row = 0 : g.Col = 5
                                                               Gui.Click(g)
                                                               ' F2 on that cell starts its edit, after the click
                                                               ' has set up the 部门 picker.
                                                               Key.Invoke(g, New Object() {New KeyEventArgs(Keys.F2)})
                                                               f.部门.OpenDropDown()
                                                               Dim d As DropDownForm = f.部门.DropDownForm
                                                               ' TreeNodeCollection.Find searches node names at
                                                               ' every depth, so the tree's nodes must be named by
                                                               ' department name. An absent name throws on (0).
                                                               d.TreeView1.SelectedNode = d.TreeView1.Nodes.Find("生产部", True)(0)
                                                               ' Enter on the tree commits the selected node.
                                                               ' DoEvents then lets the choice reach the cell
                                                               ' before 保存 reads it.
                                                               Key.Invoke(d.TreeView1, New Object() {New KeyEventArgs(Keys.Enter)})
                                                               Application.DoEvents()
                                                               f.保存.PerformClick()
                                                               f.Close()
                                                           End Sub))
                    ' The list is opened only after the handler is registered, and 新增 returns once
                    ' the handler closes the dialog.
                    Open("人事档案").新增.PerformClick()
                    Assert.Equal("生产部", Gui.Sql("SELECT 部门 FROM 人事档案 WHERE 职员代码='001'"))
                End Sub)
    End Sub

    ' Characters typed on the record's 职员代码 cell, as the keyboard sends them, start its edit and go in.
    <Fact>
    Public Sub TypingOnACellEditsIt()
        Gui.Run(Sub()
                    Assert.True(Gui.Login())
                    Dim Got As String = Nothing
                    Gui.OnShow(Of Frm个人信息)(Sub(f) Later(f, Sub()
                                                               ' WndProc is protected, so it is reached by
                                                               ' reflection. Ed returns the grid's visible TextBox
                                                               ' editor when one exists, and otherwise the grid
                                                               ' itself. The first character therefore goes to the
                                                               ' grid and opens the editor, and later characters go
                                                               ' into that editor.
                                                               Dim g = f.C1FlexGrid1, Proc = GetType(Control).GetMethod("WndProc", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                                                               Dim Ed = Function() CType(If(g.Controls.OfType(Of TextBox).FirstOrDefault(Function(t) t.Visible), g), Control)
                                                               g.Focus() : g.Row = 0 : g.Col = 1
                                                               Gui.Click(g)
                                                               For Each ch In "E001"
                                                                   ' &H102 is WM_CHAR, the message a key press produces
                                                                   ' as a character, with the character code in wParam.
                                                                   Dim m As Message = Message.Create(Ed().Handle, &H102, New IntPtr(AscW(ch)), IntPtr.Zero)
                                                                   ' PreProcessMessage runs first, as the message loop
                                                                   ' would. WndProc is called only when the message was
                                                                   ' not consumed there.
                                                                   If Not Ed().PreProcessMessage(m) Then Proc.Invoke(Ed(), New Object() {m})
                                                               Next
                                                               ' Enter ends the edit so that the typed text is
                                                               ' committed to the cell before it is read.
                                                               StandInJobTests.Press(Ed(), Keys.Enter)
                                                               ' Captured before Close, while the dialog is alive,
                                                               ' and asserted after 新增 returns.
                                                               Got = GetCell(f, "职员代码")
                                                               f.Close()
                                                           End Sub))
                    Open("人事档案").新增.PerformClick()
                    Assert.Equal("E001", Got)
                End Sub)
    End Sub

    ' Editing a field, a work-history row, a relation and the photo; the formula cell follows an edit.
    <Fact>
    Public Sub EditEmployeeWithHistoryRelationsPhotoAndFormula()
        Gui.Run(Sub()
                    Assert.True(Gui.Login())
                    ' The formula sets 合同年限 to 2+1. The test therefore expects "3" in the record's
                    ' cell and 3 in 人事档案.
                    Gui.Sql("UPDATE 账套设置 SET 人事项目公式='[合同年限]=2+1'")
                    Dim L = Open("人事档案")
                    AddPeople(L, {"001", "张三", "正式员工", "财务部"}, {"002", "李四", "试用员工", "生产部"})
                    ' List row 2 is Dv1(1), the second employee 002 李四, which is the record 修改
                    ' opens.
                    L.C1FlexGrid1.Row = 2
                    Dim Name As String = Nothing, Years As String = Nothing
                    Gui.OnShow(Of Frm个人信息)(Sub(f) Later(f, Sub()
                                                               Name = GetCell(f, "职员姓名")
                                                               SetCell(f, "籍贯", "上海")
                                                               ' Setting a cell through the indexer is not a user
                                                               ' edit. The form's private AfterEdit handler is
                                                               ' therefore invoked by reflection for cell (0,1),
                                                               ' the 职员代码 value cell, so that the formula is run
                                                               ' before 合同年限 is read.
                                                               f.GetType.GetMethod("C1FlexGrid1_AfterEdit", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, New Object() {f.C1FlexGrid1, New C1.Win.C1FlexGrid.RowColEventArgs(0, 1)})
                                                               Years = GetCell(f, "合同年限")
                                                               ' BtnNew1 adds a work-history row. Row 1 is its
                                                               ' first data row, where 工作单位 is written.
                                                               f.BtnNew1.PerformClick() : f.C1FlexGrid2(1, "工作单位") = "甲公司"
                                                               f.TabControl1.SelectedIndex = 1
                                                               ' Two relations are added and one is deleted with
                                                               ' BtnDel2, so one 社会关系 row is expected for ID 2.
                                                               f.BtnNew2.PerformClick() : f.BtnNew2.PerformClick() : f.C1FlexGrid3(1, "姓名") = "李大" : f.C1FlexGrid3(2, "姓名") = "李二"
                                                               f.BtnDel2.PerformClick()
                                                               ' The temporary JPEG's path is handed to Gui.OnFile
                                                               ' before the photo menu item is clicked.
                                                               Dim Jpg As String = IO.Path.GetTempFileName() : IO.File.WriteAllBytes(Jpg, Jpeg()) : Gui.OnFile(Jpg)
                                                               Dim Photo As ToolStripDropDownItem = Nothing
                                                               ' Finds the toolbar item whose text is 相片. If none
                                                               ' exists, Photo stays Nothing and the next click
                                                               ' throws.
                                                               For Each it As ToolStripItem In f.C1ToolBar1.Items
                                                                   If it.Text = "相片" Then Photo = it
                                                               Next
                                                               Photo.DropDownItems(0).PerformClick()   ' 相片 → 添加相片
                                                               f.保存.PerformClick()
                                                               f.Close()
                                                           End Sub))
                    ' 修改 opens the record of the selected row 2, with the handler already
                    ' registered.
                    L.修改.PerformClick()
                    Assert.Equal("李四", Name)
                    Assert.Equal("3", Years)
                    Assert.Equal("上海", Gui.Sql("SELECT 籍贯 FROM 人事档案 WHERE 职员代码='002'"))
                    Assert.Equal(3, CInt(Gui.Sql("SELECT 合同年限 FROM 人事档案 WHERE 职员代码='002'")))
                    Assert.Equal("上海", L.Dv1(1)("籍贯"))
                    ' ID 2 belongs to 002, the second record saved in this test.
                    Assert.Equal("甲公司", Gui.Sql("SELECT 工作单位 FROM 个人经历 WHERE 人事档案ID=2"))
                    Assert.Equal(1L, CLng(Gui.Sql("SELECT COUNT(*) FROM 社会关系 WHERE 人事档案ID=2")))
                    Assert.IsType(Of Byte())(Gui.Sql("SELECT 相片 FROM 人事档案 WHERE 职员代码='002'"))
                End Sub)
    End Sub

    ' The record's history tabs read the employee's rows.
    <Fact>
    Public Sub HistoryTabsShowTheEmployeesRows()
        Gui.Run(Sub()
                    Assert.True(Gui.Login())
                    Dim L = Open("人事档案")
                    AddPeople(L, {"001", "张三", "正式员工", "财务部"}, {"002", "李四", "试用员工", "生产部"})
                    ' Two changes are filed for ID 2 and one for ID 1. The tab of 002 should then
                    ' hold 2 data rows plus the header, which is the 3 asserted below.
                    For Each r In {2, 2, 1}
                        Gui.Sql("INSERT INTO 人员变动(人事档案ID,变动日期,变动前部门,变动后部门,变动前岗位,变动后岗位,变动前工资等级,变动后工资等级,经办人ID,变动说明) VALUES (?,#2024-01-05#,'生产部','财务部','职员','职员','','',0,'')", r)
                    Next
                    L.C1FlexGrid1.Row = 2
                    Dim Rows As Integer
                    Gui.OnShow(Of Frm个人信息)(Sub(f) Later(f, Sub()
                                                               ' Tab 4 is selected before its grid's Rows.Count is
                                                               ' read.
                                                               f.TabControl1.SelectedIndex = 4
                                                               Rows = f.C1FlexGrid6.Rows.Count
                                                               f.Close()
                                                           End Sub))
                    L.修改.PerformClick()
                    Assert.Equal(3, Rows)
                End Sub)
    End Sub

    ' The employee file sheet (生成职员档案表 in the record): the basic data and every history tab.
    <Fact>
    Public Sub FileSheetShowsTheRecordAndItsHistory()
        Gui.Run(Sub()
                    Assert.True(Gui.Login())
                    Dim L = Open("人事档案")
                    AddPeople(L, {"001", "张三", "正式员工", "财务部"}, {"002", "李四", "试用员工", "生产部"})
                    Gui.Sql("INSERT INTO 人员变动(人事档案ID,变动日期,变动前部门,变动后部门,变动前岗位,变动后岗位,变动前工资等级,变动后工资等级,经办人ID,变动说明) VALUES (2,#2024-01-05#,'生产部','财务部','职员','经理','','',0,'')")
                    L.C1FlexGrid1.Row = 2
                    Dim Sheet As String = Nothing
                    ' Unlike the other handlers, this one acts straight away rather than through
                    ' Later. It registers the sheet handler, then queues Yes for the question that
                    ' 生成职员档案表 asks, before clicking it.
                    Gui.OnShow(Of Frm个人信息)(Sub(f)
                                               Gui.OnShow(Of Frm档案表)(Sub(s)
                                                                         Sheet = s.RichTextBox1.Text
                                                                         s.Close()
                                                                     End Sub)
                                               Gui.Answers.Enqueue(DialogResult.Yes)
                                               f.生成职员档案表.PerformClick()
                                               f.Close()
                                           End Sub)
                    L.修改.PerformClick()
                    Assert.Contains("职员姓名：李四", Sheet)
                    ' Searching only from 【变动记录】 onward shows that "经理" comes from the change
                    ' record. If that heading is missing, IndexOf returns -1 and Substring throws.
                    Assert.Contains("经理", Sheet.Substring(Sheet.IndexOf("【变动记录】")))
                End Sub)
    End Sub

    ' 删除 removes the selected employee after the confirm and the 工资表 warning (answered No once).
    <Fact>
    Public Sub DeleteEmployee_NoAtThePayrollWarningKeepsIt()
        Gui.Run(Sub()
                    Assert.True(Gui.Login())
                    Dim L = Open("人事档案")
                    AddPeople(L, {"001", "张三", "正式员工", "财务部"}, {"002", "李四", "试用员工", "生产部"})
                    ' A range dragged from 002 up to 001: the row the selection ends on, 001, is the one named and deleted.
                    L.C1FlexGrid1.Row = 2 : L.C1FlexGrid1.RowSel = 1
                    ' The first 删除 gets OK at the confirm and No at the 工资表 warning, so both
                    ' employees remain.
                    Gui.Answers.Enqueue(DialogResult.OK) : Gui.Answers.Enqueue(DialogResult.No)
                    L.删除.PerformClick()
                    Assert.Equal(2L, CLng(Gui.Sql("SELECT COUNT(*) FROM 人事档案")))
                    ' The second 删除 gets OK and then Yes, so 001 goes and the single remaining row
                    ' is 002.
                    Gui.Answers.Enqueue(DialogResult.OK) : Gui.Answers.Enqueue(DialogResult.Yes)
                    L.删除.PerformClick()
                    Assert.Equal("002", Gui.Sql("SELECT 职员代码 FROM 人事档案"))
                    Assert.Equal(1, L.Dv1.Count)
                End Sub)
    End Sub

    ' A transfer for two people picked in Frm人员选择, the new department from the DropDownForm tree.
    <Fact>
    Public Sub TransferTwoPeopleWithDepartmentPicker()
        Gui.Run(Sub()
                    Assert.True(Gui.Login())
                    Depts()
                    AddPeople(Open("人事档案"), {"001", "张三", "正式员工", "财务部"}, {"002", "李四", "试用员工", "生产部"})
                    Dim L = Open("人员变动")
                    ' Inside the transfer dialog, the picker handler is registered before BtnAdd
                    ' opens Frm人员选择. There BtnAllSel and BtnOK add both employees.
                    Gui.OnShow(Of Frm人员变动)(Sub(f) Later(f, Sub()
                                                               Gui.OnShow(Of Frm人员选择)(Sub(s) Later(s, Sub()
                                                                                                             s.BtnAllSel.PerformClick()
                                                                                                             s.BtnOK.PerformClick()
                                                                                                         End Sub))
                                                               f.BtnAdd.PerformClick()
                                                               ' 部门变动 is checked before 变动后部门 is picked, then the
                                                               ' tree node is committed with Enter as in the record
                                                               ' test.
                                                               f.部门变动.Checked = True
                                                               f.变动后部门.OpenDropDown()
                                                               Dim d As DropDownForm = f.变动后部门.DropDownForm
                                                               d.TreeView1.SelectedNode = d.TreeView1.Nodes.Find("财务部", True)(0)
                                                               GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(d.TreeView1, New Object() {New KeyEventArgs(Keys.Enter)})
                                                               f.BtnOK.PerformClick()
                                                           End Sub))
                    L.新增.PerformClick()
                    ' Both people are expected in 财务部 afterwards: 001 already was there, and 002
                    ' moves from 生产部.
                    Assert.Equal(2L, CLng(Gui.Sql("SELECT COUNT(*) FROM 人员变动 WHERE 变动后部门='财务部'")))
                    Assert.Equal(2L, CLng(Gui.Sql("SELECT COUNT(*) FROM 人事档案 WHERE 部门='财务部'")))
                    Assert.Equal(2, L.Dv1.Count)
                End Sub)
    End Sub

    ' 排序 in 人事档案 saves the chosen order and sorts the list by it.
    <Fact>
    Public Sub SortTheListDescendingByCode()
        Gui.Run(Sub()
                    Assert.True(Gui.Login())
                    Dim L = Open("人事档案")
                    AddPeople(L, {"001", "张三", "正式员工", "财务部"}, {"002", "李四", "试用员工", "生产部"})
                    Gui.OnShow(Of Frm排序)(Sub(f) Later(f, Sub()
                                                           ' FindRow looks in column 0 from row 0 for "职员代码",
                                                           ' case-sensitive, full match, with wrap. The found
                                                           ' row is the field that BtnAdd moves into
                                                           ' C1FlexGrid2.
                                                           f.C1FlexGrid1.Row = f.C1FlexGrid1.FindRow("职员代码", 0, 0, True, True, True)
                                                           f.BtnAdd.PerformClick()
                                                           ' The newly added field is the last row of
                                                           ' C1FlexGrid2. Setting it to "↓降" is what produces
                                                           ' "职员代码 DESC".
                                                           f.C1FlexGrid2(f.C1FlexGrid2.Rows.Count - 1, "升降序") = "↓降"
                                                           f.BtnOK.PerformClick()
                                                       End Sub))
                    L.排序.PerformClick()
                    ' The chosen order is stored per form under 所属窗体, and the list is re-sorted so
                    ' that 002 comes first.
                    Assert.Equal("职员代码 DESC", Gui.Sql("SELECT 排序结果 FROM 排序 WHERE 所属窗体='人事档案'"))
                    Assert.Equal("002", L.Dv1(0)("职员代码"))
                End Sub)
    End Sub
    ' Picks the employee on row Row of Frm人员选择, opened by the picker's "..." button.
    Friend Shared Sub Pick(ByVal Picker As Control, ByVal Row As Integer)
        ' The handler is registered before the button click that opens Frm人员选择. It sets the
        ' picker's Row directly and confirms.
        Gui.OnShow(Of Frm人员选择)(Sub(s)
                                       s.C1FlexGrid1.Row = Row
                                       s.BtnOK.PerformClick()
                                   End Sub)
        ' Only the picker control's direct children are searched, and every Button captioned "..."
        ' is clicked.
        For Each b As Control In Picker.Controls
            If TypeOf b Is Button AndAlso b.Text = "..." Then CType(b, Button).PerformClick()
        Next
    End Sub

    ' The list of Mode with the employees 001 and 002 in 人事档案.
    Private Shared Function TwoPeople(ByVal Mode As String) As Frm人事报表
        Assert.True(Gui.Login())
        ' Open closes this 人事档案 list when Mode is opened next, since both use Frm人事报表.
        AddPeople(Open("人事档案"), {"001", "张三", "正式员工", "财务部"}, {"002", "李四", "试用员工", "生产部"})
        Return Open(Mode)
    End Function

    ' Opens the dialog T with the list's command (新增/修改) and acts on it.
    Private Shared Sub Dialog(Of T As Form)(ByVal Cmd As C1.Win.C1Command.C1Command, ByVal act As Action(Of T))
        ' Registers act for dialog T before the command's click, which returns only after act
        ' closes the dialog.
        Gui.OnShow(Of T)(act)
        Cmd.PerformClick()
    End Sub

    ' Deletes the list's row Row through 删除 (confirm answered OK).
    Private Shared Sub DeleteRow(ByVal L As Frm人事报表, ByVal Row As Integer)
        ' List row r maps to Dv1(r-1). For example, row 2 deletes the second listed record.
        L.C1FlexGrid1.Row = Row
        L.删除.PerformClick()
    End Sub

    ' A reward for each of two employees picked in Frm人员选择, one edited, one deleted.
    <Fact>
    Public Sub RewardsAddEditDelete()
        Gui.Run(Sub()
                    Dim L = TwoPeople("人员奖惩")
                    ' Row is copied into a fresh local on each pass, so each lambda uses that
                    ' pass's value rather than the loop variable.
                    For r As Integer = 1 To 2
                        Dim Row As Integer = r
                        Dialog(Of Frm人员奖惩)(L.新增, Sub(f)
                                                         ' The employee comes from picker row Row. The
                                                         ' approver always comes from picker row 1, which the
                                                         ' test expects to be ID 1, hence 批准人ID=1 for both
                                                         ' rewards.
                                                         Pick(f.职员代码, Row) : Pick(f.批准人, 1)
                                                         f.奖惩类型.Text = "奖励" : f.奖惩内容.Text = "全勤" : f.奖励金额.Value = 100
                                                         f.BtnOK.PerformClick()
                                                     End Sub)
                    Next
                    Assert.Equal(2, L.Dv1.Count)
                    ' List row 2 is the second reward, which the test expects to be 002's
                    ' (人事档案ID=2).
                    L.C1FlexGrid1.Row = 2
                    Dialog(Of Frm人员奖惩)(L.修改, Sub(f)
                                                     f.奖惩内容.Text = "加班"
                                                     f.BtnOK.PerformClick()
                                                 End Sub)
                    Assert.Equal("加班", Gui.Sql("SELECT 奖惩内容 FROM 人员奖惩 WHERE 人事档案ID=2"))
                    Assert.Equal(2L, CLng(Gui.Sql("SELECT COUNT(*) FROM 人员奖惩 WHERE 批准人ID=1 AND 奖励金额=100")))
                    ' Removing list row 1 leaves one reward, both in the table and in Dv1.
                    DeleteRow(L, 1)
                    Assert.Equal(1L, CLng(Gui.Sql("SELECT COUNT(*) FROM 人员奖惩")))
                    Assert.Equal(1, L.Dv1.Count)
                End Sub)
    End Sub
    ' A title for each of two employees, the 聘用部门 from the department picker; one edited, one deleted.
    <Fact>
    Public Sub TitlesAddEditDelete()
        Gui.Run(Sub()
                    Dim L = TwoPeople("职称评定")
                    Depts()
                    For r As Integer = 1 To 2
                        Dim Row As Integer = r
                        Dialog(Of Frm职称评定)(L.新增, Sub(f)
                                                         Pick(f.职员代码, Row)
                                                         ' Checking 取得日期 gives it a value, which is what
                                                         ' makes 取得日期 IS NOT NULL hold for both titles.
                                                         f.职称.Text = "工程师" : f.取得日期.Checked = True
                                                         f.聘用部门.OpenDropDown()
                                                         Dim d As DropDownForm = f.聘用部门.DropDownForm
                                                         ' 生产部 is found by node name in the DropDownForm
                                                         ' tree, then committed with Enter as elsewhere.
                                                         d.TreeView1.SelectedNode = d.TreeView1.Nodes.Find("生产部", True)(0)
                                                         GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(d.TreeView1, New Object() {New KeyEventArgs(Keys.Enter)})
                                                         f.BtnOK.PerformClick()
                                                     End Sub)
                    Next
                    Assert.Equal(2L, CLng(Gui.Sql("SELECT COUNT(*) FROM 职称评定 WHERE 聘用部门='生产部' AND 取得日期 IS NOT NULL")))
                    L.C1FlexGrid1.Row = 1
                    Dialog(Of Frm职称评定)(L.修改, Sub(f)
                                                     f.职称.Text = "高级工程师"
                                                     f.BtnOK.PerformClick()
                                                 End Sub)
                    ' Dv1(0) is list row 1, the title just edited.
                    Assert.Equal("高级工程师", Gui.Sql("SELECT 职称 FROM 职称评定 WHERE ID=?", L.Dv1(0)("ID")))
                    DeleteRow(L, 2)
                    Assert.Equal(1L, CLng(Gui.Sql("SELECT COUNT(*) FROM 职称评定")))
                End Sub)
    End Sub

    ' One course for two people picked at once (费用合计 row summed); an empty 培训名称 is refused first.
    <Fact>
    Public Sub TrainingForTwoPeople_RefusesEmptyName()
        Gui.Run(Sub()
                    Dim L = TwoPeople("培训管理")
                    Dim Total As Object = Nothing
                    Dialog(Of Frm培训管理)(L.新增, Sub(f)
                                                     Gui.OnShow(Of Frm人员选择)(Sub(s)
                                                                                    s.BtnAllSel.PerformClick()
                                                                                    s.BtnOK.PerformClick()
                                                                                End Sub)
                                                     ' BtnAdd brings both employees in as grid rows 1 and
                                                     ' 2. Row 3 is the 费用合计 row.
                                                     f.BtnAdd.PerformClick()
                                                     ' A second 添加 cancelled in the picker keeps the 费用合计 row (else the last person is not saved).
                                                     Gui.OnShow(Of Frm人员选择)(Sub(s) s.BtnCancel.PerformClick())
                                                     f.BtnAdd.PerformClick()
                                                     For r As Integer = 1 To 2
                                                         ' 成绩 becomes 81 and 82, and 培训费用 100 each, so the
                                                         ' 费用合计 row should read 100 + 100 = 200.
                                                         f.C1FlexGrid1(r, "成绩") = 80 + r : f.C1FlexGrid1(r, "培训费用") = 100
                                                     Next
                                                     f.C1FlexGrid1.Row = 2
                                                     Total = f.C1FlexGrid1(3, "培训费用")
                                                     ' 删除 on the 费用合计 row removes nothing.
                                                     f.C1FlexGrid1.Row = 3 : f.BtnDel.PerformClick()
                                                     ' This first OK has an empty 培训名称 and must save
                                                     ' nothing. The dialog stays open for the second try
                                                     ' with a name.
                                                     f.BtnOK.PerformClick()
                                                     Assert.Equal(0L, CLng(Gui.Sql("SELECT COUNT(*) FROM 培训管理")))
                                                     f.培训名称.Text = "安全培训"
                                                     f.BtnOK.PerformClick()
                                                 End Sub)
                    ' 200 is the sum of the two 培训费用 of 100 read from row 3.
                    Assert.Equal(200.0, CDbl(Total))
                    Assert.Equal(2L, CLng(Gui.Sql("SELECT COUNT(*) FROM 培训管理 WHERE 培训名称='安全培训'")))
                    L.C1FlexGrid1.Row = 2
                    Dialog(Of Frm培训管理)(L.修改, Sub(f)
                                                     f.培训地点.Text = "二楼"
                                                     f.BtnOK.PerformClick()
                                                 End Sub)
                    ' 修改 on list row 2 changes only that person's course row, so a single row has
                    ' 二楼.
                    Assert.Equal(1L, CLng(Gui.Sql("SELECT COUNT(*) FROM 培训管理 WHERE 培训地点='二楼'")))
                    DeleteRow(L, 1)
                    Assert.Equal(1, L.Dv1.Count)
                End Sub)
    End Sub

    ' An appraisal for each of two employees with the 考评人 picker; one edited, one deleted.
    <Fact>
    Public Sub AppraisalsAddEditDelete()
        Gui.Run(Sub()
                    Dim L = TwoPeople("考评管理")
                    For r As Integer = 1 To 2
                        Dim Row As Integer = r
                        Dialog(Of Frm考评管理)(L.新增, Sub(f)
                                                         Pick(f.职员代码, Row) : Pick(f.考评人, 1)
                                                         ' 考评分数 is typed as text "90" and stored as a number,
                                                         ' matched by 考评分数=90.
                                                         f.考评项目.Text = "年度考评" : f.考评分数.Text = "90"
                                                         f.BtnOK.PerformClick()
                                                     End Sub)
                    Next
                    Assert.Equal(2L, CLng(Gui.Sql("SELECT COUNT(*) FROM 考评管理 WHERE 考评人ID=1 AND 考评分数=90")))
                    L.C1FlexGrid1.Row = 2
                    Dialog(Of Frm考评管理)(L.修改, Sub(f)
                                                     f.考评分数.Text = "75"
                                                     f.BtnOK.PerformClick()
                                                 End Sub)
                    ' Dv1(1) is list row 2, the appraisal whose score became 75.
                    Assert.Equal(75.0, CDbl(Gui.Sql("SELECT 考评分数 FROM 考评管理 WHERE ID=?", L.Dv1(1)("ID"))))
                    DeleteRow(L, 1)
                    Assert.Equal(1L, CLng(Gui.Sql("SELECT COUNT(*) FROM 考评管理")))
                End Sub)
    End Sub

    ' Contracts for two people picked at once; the term reaches 人事档案; one edited, one deleted.
    <Fact>
    Public Sub ContractsForTwoPeopleUpdateTheFile()
        Gui.Run(Sub()
                    Dim L = TwoPeople("合同管理")
                    Dialog(Of Frm合同管理)(L.新增, Sub(f)
                                                     Gui.OnShow(Of Frm人员选择)(Sub(s)
                                                                                    s.BtnAllSel.PerformClick()
                                                                                    s.BtnOK.PerformClick()
                                                                                End Sub)
                                                     f.BtnAdd.PerformClick()
                                                     ' Each picked person's grid row (1 and 2) gets its
                                                     ' own 合同编号.
                                                     f.C1FlexGrid1(1, "合同编号") = "HT01" : f.C1FlexGrid1(2, "合同编号") = "HT02"
                                                     f.合同类型.Text = "固定期限"
                                                     f.签订日期.Checked = True : f.生效日期.Checked = True : f.终止日期.Checked = True
                                                     ' The test expects this 2024-01-01 to 2026-12-31
                                                     ' span to give 合同年限 2 in 人事档案, with 合同到期日 equal to
                                                     ' 终止日期.
                                                     f.生效日期.Value = #1/1/2024# : f.终止日期.Value = #12/31/2026#
                                                     f.BtnOK.PerformClick()
                                                 End Sub)
                    ' Both saved contracts should carry 合同状态 '已签'.
                    Assert.Equal(2L, CLng(Gui.Sql("SELECT COUNT(*) FROM 合同管理 WHERE 合同状态='已签'")))
                    Assert.Equal(2L, CLng(Gui.Sql("SELECT COUNT(*) FROM 人事档案 WHERE 合同年限=2 AND 合同到期日=#2026-12-31#")))
                    L.C1FlexGrid1.Row = 1
                    Dialog(Of Frm合同管理)(L.修改, Sub(f)
                                                     f.C1FlexGrid1(1, "合同编号") = "HT09"
                                                     f.BtnOK.PerformClick()
                                                 End Sub)
                    ' Dv1(0) is list row 1, the contract renumbered HT09.
                    Assert.Equal("HT09", Gui.Sql("SELECT 合同编号 FROM 合同管理 WHERE ID=?", L.Dv1(0)("ID")))
                    DeleteRow(L, 2)
                    Assert.Equal(1L, CLng(Gui.Sql("SELECT COUNT(*) FROM 合同管理")))
                End Sub)
    End Sub

    ' A certificate for each of two employees; one edited, one deleted.
    <Fact>
    Public Sub CertificatesAddEditDelete()
        Gui.Run(Sub()
                    Dim L = TwoPeople("证照管理")
                    For r As Integer = 1 To 2
                        Dim Row As Integer = r
                        Dialog(Of Frm证照管理)(L.新增, Sub(f)
                                                         Pick(f.职员代码, Row)
                                                         ' The 证照编号 differs per pass, Z1 and Z2, taken from
                                                         ' Row.
                                                         f.证照类型.Text = "驾驶证" : f.证照编号.Text = "Z" & Row : f.取得日期.Checked = True
                                                         f.BtnOK.PerformClick()
                                                     End Sub)
                    Next
                    Assert.Equal(2L, CLng(Gui.Sql("SELECT COUNT(*) FROM 证照管理 WHERE 证照类型='驾驶证' AND 取得日期 IS NOT NULL")))
                    L.C1FlexGrid1.Row = 1
                    Dialog(Of Frm证照管理)(L.修改, Sub(f)
                                                     f.发证机构.Text = "交管局"
                                                     f.BtnOK.PerformClick()
                                                 End Sub)
                    ' Dv1(0) is list row 1, whose 发证机构 was set.
                    Assert.Equal("交管局", Gui.Sql("SELECT 发证机构 FROM 证照管理 WHERE ID=?", L.Dv1(0)("ID")))
                    DeleteRow(L, 2)
                    Assert.Equal(1L, CLng(Gui.Sql("SELECT COUNT(*) FROM 证照管理")))
                End Sub)
    End Sub

    ' Two articles issued to one employee, the 总价 worked out; one edited, one deleted. Articles with
    ' no employee picked are refused, and a 数量 edited just before 确定 gives the new 总价.
    <Fact>
    Public Sub ArticlesAddEditDelete()
        Gui.Run(Sub()
                    Dim L = TwoPeople("物品管理")
                    ' No employee is picked here, so OK should be refused with the dialog left
                    ' open. Closing it when still visible lets 新增's click return.
                    Dialog(Of Frm物品管理)(L.新增, Sub(f)
                                                     f.BtnAdd.PerformClick()
                                                     f.C1FlexGrid1(1, "物品名称") = "工服" : f.C1FlexGrid1(1, "数量") = 1 : f.C1FlexGrid1(1, "单价") = 50.0
                                                     f.BtnOK.PerformClick()
                                                     If f.Visible Then f.Close()
                                                 End Sub)
                    Assert.Equal(0L, CLng(Gui.Sql("SELECT COUNT(*) FROM 物品管理")))
                    Dialog(Of Frm物品管理)(L.新增, Sub(f)
                                                     Pick(f.职员代码, 2)
                                                     For r As Integer = 1 To 2
                                                         f.BtnAdd.PerformClick()
                                                         ' The cursor is put on 单价 and then moved to column
                                                         ' 0, like leaving the cell after an edit, before the
                                                         ' next row is added.
                                                         f.C1FlexGrid1.Row = r : f.C1FlexGrid1.Col = f.C1FlexGrid1.Cols.IndexOf("单价")
                                                         f.C1FlexGrid1(r, "物品名称") = "工服" & r : f.C1FlexGrid1(r, "数量") = r : f.C1FlexGrid1(r, "单价") = 50.0
                                                         f.C1FlexGrid1.Col = 0
                                                     Next
                                                     f.BtnOK.PerformClick()
                                                 End Sub)
                    ' 1×50 + 2×50 = 150 for the two articles of 002.
                    Assert.Equal(150.0, CDbl(Gui.Sql("SELECT SUM(总价) FROM 物品管理 WHERE 人事档案ID=2")))
                    L.C1FlexGrid1.Row = 1
                    Dialog(Of Frm物品管理)(L.修改, Sub(f)
                                                     ' 数量 goes from 1 to 3 on the first article (单价 50),
                                                     ' so its 总价 should become 3×50 = 150 at 确定.
                                                     f.C1FlexGrid1(1, "备注") = "已还" : f.C1FlexGrid1(1, "数量") = 3
                                                     f.BtnOK.PerformClick()
                                                 End Sub)
                    Assert.Equal("已还", Gui.Sql("SELECT 备注 FROM 物品管理 WHERE ID=?", L.Dv1(0)("ID")))
                    Assert.Equal(150.0, CDbl(Gui.Sql("SELECT 总价 FROM 物品管理 WHERE ID=?", L.Dv1(0)("ID"))))
                    ' Deleting list row 2 leaves one article.
                    DeleteRow(L, 2)
                    Assert.Equal(1L, CLng(Gui.Sql("SELECT COUNT(*) FROM 物品管理")))
                End Sub)
    End Sub
End Class
