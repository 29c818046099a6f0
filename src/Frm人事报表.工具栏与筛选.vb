' Provides the ribbon commands, filtering and export for a grid form whose caption (Me.Text) picks
' which personnel table it shows and manages. Delete and edit branch on that caption and run
' parameterized OleDb commands on Frmlogin.SystemCon. Afterwards they either fix the view in place
' or reload it through FrmRSDAGL_Load. Grid row n corresponds to Dv1 row n - 1 because grid row 0
' is the header, and every ID lookup depends on that offset. SelSplit builds Dv1.RowFilter from
' the category combo, the department tree and the search box, and uses the shared Sub_TreeNode
' field as scratch space filled by the recursive Sub_Tree. Sorting and the advanced filter come
' from dialogs, and export writes the visible grid to Excel or tab-separated text.
Imports C1.Win.C1FlexGrid
Imports System.Data.OleDb

Partial Public Class Frm人事报表
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    '用于子函数的组合查询条件

    Private Sub 冻结列_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 冻结列.Click
        Try
            ' The prompt shows Frozen minus one, so the user counts frozen columns without the
            ' first grid column. With nothing frozen, Frozen - 1 gives "-1", and the Replace turns
            ' that into a default of 0; for example, Frozen = 3 is shown as 2.
            Dim str As String = InputBox("冻结列：", , CStr(CInt((CType(Me.C1FlexGrid1.Cols.Frozen - 1, String)).Replace("-1", "0"))))
            If str <> "" Then
                ' An empty reply (Cancel) changes nothing and negative numbers are ignored, while
                ' non-numeric text makes CDbl throw into the Catch below. Entering 2 sets Frozen
                ' back to 3.
                If CDbl(str) >= 0 Then
                    Me.C1FlexGrid1.Cols.Frozen = CDbl(str) + 1
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 关闭_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 关闭.Click
        Me.Close()
    End Sub

    Private Sub 删除_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 删除.Click
        Try
            ' Rows.Count > 1 means at least one data row exists below the header; an empty grid
            ' makes the click do nothing.
            If Me.C1FlexGrid1.Rows.Count > 1 Then
                '检测窗体,根据窗体操作数据库
                Select Case Me.Text
                    Case "招聘计划"
                        ' For 招聘计划 and 人才储备 the ID is read from the grid row itself, and only that
                        ' grid row is removed, with no reload. If ExecuteNonQuery throws,
                        ' RemoveItem is skipped and the row stays visible.
                        If MsgBox("确定删除编号为""" & Me.C1FlexGrid1.Rows(Me.C1FlexGrid1.RowSel).Item("计划编号").ToString & """的计划吗？", MsgBoxStyle.Information + MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
                            '修改数据集时,调用删除指令语句删除数据表数据
                            Cmd = New OleDbCommand("DELETE * FROM 招聘计划 WHERE ID=?", Frmlogin.SystemCon)
                            Cmd.Parameters.AddWithValue("@ID", Me.C1FlexGrid1.Rows(Me.C1FlexGrid1.RowSel).Item("ID"))
                            Cmd.ExecuteNonQuery()
                            Me.C1FlexGrid1.RemoveItem(Me.C1FlexGrid1.RowSel)
                        End If
                    Case "人才储备"
                        If MsgBox("确定删除编号为""" & Me.C1FlexGrid1.Rows(Me.C1FlexGrid1.RowSel).Item("人才编号").ToString & """的人才吗？", MsgBoxStyle.Information + MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
                            '修改数据集时,调用删除指令语句删除数据表数据
                            Cmd = New OleDbCommand("DELETE * FROM 人才储备 WHERE ID=?", Frmlogin.SystemCon)
                            Cmd.Parameters.AddWithValue("@ID", Me.C1FlexGrid1.Rows(Me.C1FlexGrid1.RowSel).Item("ID"))
                            Cmd.ExecuteNonQuery()
                            Me.C1FlexGrid1.RemoveItem(Me.C1FlexGrid1.RowSel)
                        End If
                    Case "人事档案"
                        If MsgBox("确定删除职员代码为""" & Me.C1FlexGrid1.Rows(Me.C1FlexGrid1.RowSel).Item("职员代码").ToString & """的员工及该员工所属的所有信息吗？", MsgBoxStyle.Information + MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
                            ' Before removing an employee, 工资表 is checked for rows pointing at
                            ' this ID. ExecuteScalar returns Nothing when none exist, so the
                            ' second prompt appears only when salary data is present, and
                            ' answering No leaves everything untouched.
                            Cmd = New OleDb.OleDbCommand("SELECT 人事档案ID FROM 工资表 WHERE 人事档案ID=?", Frmlogin.SystemCon)
                            Cmd.Parameters.AddWithValue("@ID", Dv1.Item(Me.C1FlexGrid1.RowSel - 1).Item("ID"))
                            If Not IsNothing(Cmd.ExecuteScalar) Then
                                If MsgBox("职员代码为""" & Me.C1FlexGrid1.Rows(Me.C1FlexGrid1.RowSel).Item("职员代码").ToString & """的员工已存在工资数据,是否继续？", MsgBoxStyle.Information + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                                    Exit Sub
                                End If
                            End If
                            '修改数据集时,调用删除指令语句删除数据表数据
                            Cmd = New OleDbCommand("DELETE * FROM 人事档案 WHERE ID=?", Frmlogin.SystemCon)
                            Cmd.Parameters.AddWithValue("@ID", Dv1.Item(Me.C1FlexGrid1.RowSel - 1).Item("ID"))
                            Cmd.ExecuteNonQuery()
                            ' Deleting the row from Dv1 takes it out of the bound view, so the
                            ' grid updates without reloading the form.
                            Dv1.Delete(Me.C1FlexGrid1.RowSel - 1)
                        End If
                    ' These captions double as table names in the DELETE text, so the form's
                    ' caption must match a table exactly. After the delete, the whole form is
                    ' rebuilt through FrmRSDAGL_Load.
                    Case "人员变动", "人员奖惩", "职称评定", "合同管理", "培训管理", "考评管理", "合同管理", "证照管理", "物品管理"
                        If MsgBox("确定删除该条记录吗？", MsgBoxStyle.Information + MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
                            '修改数据集时,调用删除指令语句删除数据表数据
                            Cmd = New OleDbCommand("DELETE * FROM " & Me.Text & " WHERE ID=?", Frmlogin.SystemCon)
                            Cmd.Parameters.AddWithValue("@ID", Dv1.Item(Me.C1FlexGrid1.RowSel - 1).Item("ID"))
                            Cmd.ExecuteNonQuery()
                            FrmRSDAGL_Load(sender, e)
                        End If
                End Select
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub TreeView1_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
        SelSplit()
    End Sub

    ''' <summary>
    ''' Performs a depth-first walk that appends "部门='name' OR " for every node whose
    ''' SelectedImageIndex is 2, doubling single quotes so names stay valid inside the filter
    ''' literal. Results pile up in Sub_TreeNode, so the caller must clear it first; for example,
    ''' two such children A and B give "部门='A' OR 部门='B' OR ".
    ''' </summary>
    Private Sub Sub_Tree(ByVal n As TreeNode)
        Try
            If n.SelectedImageIndex = 2 Then
                Sub_TreeNode = Sub_TreeNode & "部门='" & n.Text.Replace("'", "''") & "' OR "
            End If
            For Each x As TreeNode In n.Nodes
                Sub_Tree(x)
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub SelSplit()
        Try

            ' Clearing the filter first means the pinyin scan below reads the grid without any
            ' earlier filter applied. Captions other than 人事档案 and 人才储备 end up with no filter at
            ' all.
            Dv1.RowFilter = ""
            Dim Str1 As String
            Dim Str2 As String
            Select Case Me.Text
                Case "人事档案"
                    ' "<全部类别人员>" means no category restriction. LIKE '%' serves as a placeholder
                    ' clause so the three-part AND below keeps its shape.
                    If ComboBox1.Text = "<全部类别人员>" Then
                        Str1 = "人员类别 LIKE '%'"
                    Else
                        Str1 = "人员类别='" & ComboBox1.Text.Replace("'", "''") & "'"
                    End If
                    ' Select Case True takes the first true case in order, so the Nothing check
                    ' must stay first because the later cases read SelectedNode. A node with
                    ' ImageIndex 0 is treated as a group, and its department descendants are
                    ' gathered through Sub_Tree.
                    Select Case True
                        Case IsNothing(TreeView1.SelectedNode)
                            Str2 = "部门 LIKE '%'"
                        Case TreeView1.SelectedNode.Text = "全部"
                            Str2 = "部门 LIKE '%'"
                        Case TreeView1.SelectedNode.ImageIndex = 0
                            Sub_TreeNode = ""
                            For Each t As TreeNode In TreeView1.SelectedNode.Nodes
                                Sub_Tree(t)
                            Next
                            ' A length above 4 means at least one clause was added, and cutting
                            ' the last four characters drops the trailing " OR ". When nothing is
                            ' found, "部门=''" keeps the filter valid while matching only rows with
                            ' an empty department.
                            If Sub_TreeNode.Length > 4 Then
                                Str2 = Sub_TreeNode.Substring(0, Len(Sub_TreeNode) - 4)
                            Else
                                Str2 = "部门=''"
                            End If
                        Case TreeView1.SelectedNode.SelectedImageIndex = 2
                            Str2 = "部门='" & TreeView1.SelectedNode.Text.Replace("'", "''") & "'"
                        Case Else
                            Str2 = "部门 LIKE '%'"
                    End Select
                    Dim Str3 As String = ""
                    Dim Str4 As String = "职员姓名 Like '%'"
                    If Not Me.FindTextBox.Text = "" Then
                        Dim strPY As String
                        ' In pinyin mode each grid row's name goes through Frm人员选择.getPY. A row
                        ' matches when the upper-cased search text is a prefix of that result, and
                        ' matching names are joined as exact-equality OR clauses. For example,
                        ' typing "zs" matches any name whose getPY result starts with "ZS".
                        If RadioButton1.Checked Then
                            For i As Short = 1 To Me.C1FlexGrid1.Rows.Count - 1
                                strPY = Frm人员选择.getPY(Me.C1FlexGrid1.Rows(i).Item("职员姓名"))
                                If Not IsNothing(strPY) Then
                                    If Me.FindTextBox.Text.Length <= strPY.Length Then
                                        If Me.FindTextBox.Text.ToUpper = strPY.Substring(0, Len(Me.FindTextBox.Text)) Then
                                            Str3 = Str3 & "职员姓名='" & Me.C1FlexGrid1.Rows(i).Item("职员姓名").ToString.Replace("'", "''") & "' OR "
                                        End If
                                    End If
                                End If
                            Next
                            ' The trailing " OR " is trimmed the same way. When nothing matches,
                            ' "职员姓名=''" shows only rows with an empty name instead of falling back
                            ' to every row.
                            If Len(Str3) > 0 Then
                                Str3 = Str3.Substring(0, (Len(Str3) - 4))
                                Str4 = Str3
                            Else
                                Str4 = "职员姓名=''"
                            End If
                        Else
                            ' Otherwise the text is a plain substring match on the name, with
                            ' quotes doubled.
                            Str4 = "职员姓名 Like '%" & Me.FindTextBox.Text.Replace("'", "''") & "%'"
                        End If
                    End If
                    ' Each part is parenthesized because Str2 and Str4 can be OR chains. Without
                    ' the parentheses, AND would bind tighter and rows from other departments or
                    ' categories could slip through. Setting Row to -1 then leaves no current row
                    ' after refiltering.
                    Me.Dv1.RowFilter = "(" & Str1 & ") AND (" & Str2 & ") AND (" & Str4 & ")"
                    Me.C1FlexGrid1.Row = -1
                Case "人才储备"

                    ' 人才储备 has no category or department parts; only the name filter is built, in
                    ' the same way as above.
                    Dim Str3 As String = ""
                    Dim Str4 As String = "职员姓名 Like '%'"
                    If Not Me.FindTextBox.Text = "" Then
                        Dim strPY As String
                        If RadioButton1.Checked Then
                            For i As Short = 1 To Me.C1FlexGrid1.Rows.Count - 1
                                strPY = Frm人员选择.getPY(Me.C1FlexGrid1.Rows(i).Item("职员姓名"))
                                If Me.FindTextBox.Text.Length <= strPY.Length Then
                                    If Me.FindTextBox.Text.ToUpper = strPY.Substring(0, Len(Me.FindTextBox.Text)) Then
                                        Str3 = Str3 & "职员姓名='" & Me.C1FlexGrid1.Rows(i).Item("职员姓名").ToString.Replace("'", "''") & "' OR "
                                    End If
                                End If
                            Next
                            If Len(Str3) > 0 Then
                                Str3 = Str3.Substring(0, (Len(Str3) - 4))
                                Str4 = Str3
                            Else
                                Str4 = "职员姓名=''"
                            End If
                        Else
                            Str4 = "职员姓名 Like '%" & Me.FindTextBox.Text.Replace("'", "''") & "%'"
                        End If
                    End If
                    Me.Dv1.RowFilter = Str4

            End Select
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 显示受训员工_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 显示受训员工.Click
        Try
            ' The two menu items work as an exclusive pair: the clicked item flips and the other
            ' takes the opposite state, then the form reloads so the list is rebuilt.
            Me.显示受训员工.Checked = Not Me.显示受训员工.Checked
            Me.不显示受训员工.Checked = Not Me.显示受训员工.Checked
            FrmRSDAGL_Load(sender, e)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 不显示受训员工_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 不显示受训员工.Click
        Try
            Me.不显示受训员工.Checked = Not Me.不显示受训员工.Checked
            Me.显示受训员工.Checked = Not Me.不显示受训员工.Checked
            FrmRSDAGL_Load(sender, e)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 修改_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 修改.Click
        Try
            ' RowSel > 0 requires a data row. Each caption opens its own editor with the Dv1 ID at
            ' RowSel - 1 and reloads only when the editor returns OK, so cancelling leaves the
            ' grid as it was.
            If Me.C1FlexGrid1.RowSel > 0 Then
                '检测窗体,根据窗体操作数据库
                Select Case Me.Text
                    Case "人事档案"
                        '打开窗体
                        Dim Form As New Frm个人信息
                        Form.ShowDialog()
                    Case "人员变动"
                        Dim Form As New Frm人员变动
                        Form.ID = Dv1.Item(Me.C1FlexGrid1.RowSel - 1).Item("ID")
                        If Form.ShowDialog = Windows.Forms.DialogResult.OK Then
                            FrmRSDAGL_Load(sender, e)
                        End If
                    Case "人员奖惩"
                        '打开窗体
                        Dim Form As New Frm人员奖惩
                        Form.ID = Dv1.Item(Me.C1FlexGrid1.RowSel - 1).Item("ID")
                        If Form.ShowDialog = Windows.Forms.DialogResult.OK Then
                            FrmRSDAGL_Load(sender, e)
                        End If
                    Case "职称评定"
                        '打开窗体
                        Dim Form As New Frm职称评定
                        Form.ID = Dv1.Item(Me.C1FlexGrid1.RowSel - 1).Item("ID")
                        If Form.ShowDialog = Windows.Forms.DialogResult.OK Then
                            FrmRSDAGL_Load(sender, e)
                        End If
                    Case "培训管理"
                        '打开窗体
                        Dim Form As New Frm培训管理
                        Form.ID = Dv1.Item(Me.C1FlexGrid1.RowSel - 1).Item("ID")
                        If Form.ShowDialog = Windows.Forms.DialogResult.OK Then
                            FrmRSDAGL_Load(sender, e)
                        End If
                    Case "考评管理"
                        '打开窗体
                        Dim Form As New Frm考评管理
                        Form.ID = Dv1.Item(Me.C1FlexGrid1.RowSel - 1).Item("ID")
                        If Form.ShowDialog = Windows.Forms.DialogResult.OK Then
                            FrmRSDAGL_Load(sender, e)
                        End If
                    Case "合同管理"
                        '打开窗体
                        Dim Form As New Frm合同管理
                        Form.ID = Dv1.Item(Me.C1FlexGrid1.RowSel - 1).Item("ID")
                        If Form.ShowDialog = Windows.Forms.DialogResult.OK Then
                            FrmRSDAGL_Load(sender, e)
                        End If
                    Case "证照管理"
                        '打开窗体
                        Dim Form As New Frm证照管理
                        Form.ID = Dv1.Item(Me.C1FlexGrid1.RowSel - 1).Item("ID")
                        If Form.ShowDialog = Windows.Forms.DialogResult.OK Then
                            FrmRSDAGL_Load(sender, e)
                        End If
                    Case "物品管理"
                        '打开窗体
                        Dim Form As New Frm物品管理
                        Form.ID = Dv1.Item(Me.C1FlexGrid1.RowSel - 1).Item("ID")
                        If Form.ShowDialog = Windows.Forms.DialogResult.OK Then
                            FrmRSDAGL_Load(sender, e)
                        End If
                    Case "招聘计划"
                        '打开窗体
                        Dim Form As New Frm招聘计划
                        Form.ID = Dv1.Item(Me.C1FlexGrid1.RowSel - 1).Item("ID")
                        If Form.ShowDialog = Windows.Forms.DialogResult.OK Then
                            FrmRSDAGL_Load(sender, e)
                        End If
                    Case "人才储备"
                        '打开窗体
                        Dim Form As New Frm人才信息
                        Form.ID = Dv1.Item(Me.C1FlexGrid1.RowSel - 1).Item("ID")
                        If Form.ShowDialog = Windows.Forms.DialogResult.OK Then
                            FrmRSDAGL_Load(sender, e)
                        End If
                End Select
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub FindTextBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles FindTextBox.Enter
        FrmMdi.ChangeControlIme(sender.Handle)
    End Sub

    Private Sub FindTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FindTextBox.TextChanged
        ' Every keystroke rebuilds the whole filter, including the pinyin scan over all grid rows.
        SelSplit()
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        SelSplit()
    End Sub

    ''' <summary>
    ''' Shows the selected employee's 相片 under the department tree; no row or no photo clears it.
    ''' </summary>
    Private Sub C1FlexGrid1_SelChange(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            ' The old image is disposed before it is dropped, so repeated selection changes do not
            ' keep earlier decoded photos alive.
            If PictureBox1.BackgroundImage IsNot Nothing Then PictureBox1.BackgroundImage.Dispose()
            PictureBox1.BackgroundImage = Nothing
            If C1FlexGrid1.Row > 0 Then
                Cmd = New OleDbCommand("SELECT 相片 FROM 人事档案 WHERE ID=?", FrmLogin.SystemCon)
                Cmd.Parameters.AddWithValue("ID", Dv1(C1FlexGrid1.Row - 1)("ID"))
                ' ExecuteScalar gives Nothing when no row matches and DBNull when the photo column
                ' is empty; both leave the picture cleared. Otherwise the stored bytes are decoded
                ' as an image through a MemoryStream.
                Dim Photo As Object = Cmd.ExecuteScalar
                If Not IsNothing(Photo) AndAlso Not IsDBNull(Photo) Then PictureBox1.BackgroundImage = Image.FromStream(New IO.MemoryStream(CType(Photo, Byte())))
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub C1FlexGrid1_AfterRowColChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles C1FlexGrid1.AfterRowColChange
        ' The count follows the filters, which move the cursor when they change the rows shown.
        FrmMdi.Msg.Text = "记录总数：" & C1FlexGrid1.Rows.Count - 1
    End Sub

    Private Sub C1FlexGrid1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles C1FlexGrid1.DoubleClick
        修改.PerformClick()
    End Sub

    Private Sub 排序_Click(ByVal sender As Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 排序.Click
        Try
            Dim Frm排序 As New Frm排序
            Frm排序.Text = Me.Text
            If Frm排序.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' The sort dialog stores its result in the 排序 table keyed by the form caption. On
                ' OK that text is read back and applied as Dv1.Sort, and a missing row leaves the
                ' current sort unchanged.
                Cmd = New OleDbCommand("SELECT 排序结果 FROM 排序 WHERE 所属窗体=?", FrmLogin.SystemCon) : Cmd.Parameters.AddWithValue("所属窗体", Text)
                If Not IsNothing(Cmd.ExecuteScalar) Then Dv1.Sort = Cmd.ExecuteScalar
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 过滤_Click(ByVal sender As Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 过滤.Click
        Try
            NewFilter.FilterTable = MyTable
            NewFilter.Text = Me.Text
            ' On OK the dialog's SQLresult replaces Dv1.RowFilter entirely, discarding the tree,
            ' category and name filter until SelSplit runs again.
            If NewFilter.ShowDialog() = Windows.Forms.DialogResult.OK Then Dv1.RowFilter = NewFilter.SQLresult
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 导出_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 导出.Click
        Try
            Dim Msd As New SaveFileDialog
            Msd.Filter = "Microsoft Excel(*.xls)|*.xls|文本文件 (*.txt)|*.txt"
            Msd.AddExtension = True
            Msd.FileName = Me.Text
            If Msd.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' FilterIndex is 1-based, so 1 is the Excel entry. Any other choice saves Unicode
                ' tab-separated text that includes the fixed header cells.
                If Msd.FilterIndex = 1 Then
                    Dim Book1 As New C1.C1Excel.C1XLBook
                    Dim Sheet1 As C1.C1Excel.XLSheet = Book1.Sheets(0)
                    Sheet1.Name = Me.Text
                    ' Grid column 0 is the ID, so grid column i goes to sheet column i - 1.
                    For i As Short = 1 To C1FlexGrid1.Cols.Count - 1
                        ' Sheet row 0 holds the captions, so grid data row j lands on sheet row j.
                        ' Hidden columns keep their caption and width but receive no cell values.
                        Sheet1(0, i - 1).Value = C1FlexGrid1.Cols(i).Caption
                        Sheet1.Columns(i - 1).Width = C1.C1Excel.C1XLBook.PixelsToTwips(C1FlexGrid1.Cols(i).Width)
                        Sheet1.Columns(i - 1).Visible = C1FlexGrid1.Cols(i).Visible
                        For j As Short = 1 To C1FlexGrid1.Rows.Count - 1
                            If C1FlexGrid1.Cols(i).Visible Then
                                ' Date columns that hold a value are written as text in the "d"
                                ' short-date format, and all other cells are copied as they are.
                                If C1FlexGrid1.Cols(i).DataType Is GetType(Date) And C1FlexGrid1(j, i).ToString <> "" Then
                                    Sheet1(j, i - 1).Value = Format(C1FlexGrid1(j, i), "d")
                                Else
                                    Sheet1(j, i - 1).Value = C1FlexGrid1(j, i)
                                End If
                            End If
                        Next
                    Next
                    Book1.Save(Msd.FileName)
                Else
                    C1FlexGrid1.SaveGrid(Msd.FileName, C1.Win.C1FlexGrid.FileFormatEnum.TextTab, C1.Win.C1FlexGrid.FileFlags.IncludeFixedCells, System.Text.Encoding.Unicode)
                End If
                ' The confirmation appears only after the save returns; any failure goes to the
                ' Catch message instead.
                MsgBox("导出""" & Msd.FileName & """成功！", MsgBoxStyle.Information)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
