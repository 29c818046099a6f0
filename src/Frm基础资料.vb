Public Class Frm基础资料
    ''' <summary>
    ''' Every handler replaces Cmd with a new command on FrmLogin.SystemCon, so a command object is
    ''' never reused between operations.
    ''' </summary>
    Dim Cmd As OleDb.OleDbCommand
    ''' <summary>
    ''' Myreader is a field so that the catch blocks can close a reader left open by a failed read,
    ''' because an OleDb connection with an open reader cannot run any further commands.
    ''' </summary>
    Dim Myreader As OleDb.OleDbDataReader
    ''' <summary>
    ''' HasChange is set by cell edits and by AddNumber, and cleared by a reload (取消) or a
    ''' successful save; TreeView1_BeforeSelect checks it before the selection moves.
    ''' </summary>
    Dim HasChange As Boolean
    ''' <summary>
    ''' ActItem names the category to preselect after loading; it is applied only when exactly one
    ''' direct child of the root has that key.
    ''' </summary>
    Friend ActItem As String
    ''' <summary>
    ''' This handler also runs after a category is added, renamed or deleted, to rebuild the tree
    ''' from the distinct 选项卡 values.
    ''' </summary>
    Private Sub Frm基础资料总表_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Clearing first keeps repeated calls from duplicating nodes.
            TreeView1.Nodes.Clear()
            TreeView1.Nodes.Add(Nothing, "基本资料分类目录", 0, 0)
            Cmd = New OleDb.OleDbCommand("SELECT DISTINCT 选项卡 FROM 基础资料 ORDER BY 选项卡 ASC", FrmLogin.SystemCon)
            Myreader = Cmd.ExecuteReader
            Do While Myreader.Read
                ' Each category node uses its name as both key and text, so Find(name) elsewhere
                ' locates it by name; image index 1 marks it as a category, which 取消 and 保存 test
                ' to tell it from the root (index 0).
                TreeView1.Nodes(0).Nodes.Add(Myreader("选项卡"), Myreader("选项卡"), 1, 2)
            Loop
            Myreader.Close()
            TreeView1.ExpandAll()
            If TreeView1.Nodes(0).Nodes.Find(ActItem, False).Length = 1 Then
                ' Setting SelectedNode raises BeforeSelect and AfterSelect, so the grid for that
                ' category is loaded through 取消.
                TreeView1.SelectedNode = TreeView1.Nodes(0).Nodes.Find(ActItem, False)(0)

            End If
        Catch ex As Exception
            If Myreader IsNot Nothing AndAlso Not Myreader.IsClosed Then Myreader.Close()
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Rewrites column 0 with each row's position, skipping fixed row 0; for example, after the
    ''' second of four data rows is deleted, the remaining rows read 1, 2, 3. A changed row layout
    ''' also counts as unsaved.
    ''' </summary>
    Private Sub AddNumber()
        Try
            ' The Short counter overflows past 32767 rows, and the error lands in the catch.
            For i As Short = 1 To C1FlexGrid1.Rows.Count - 1
                C1FlexGrid1.Rows(i)(0) = i.ToString
            Next
            HasChange = True
        Catch ex As Exception
            MsgBox(ex.Message)

        End Try
    End Sub

    Private Sub C1FlexGrid1_ChangeEdit(ByVal sender As Object, ByVal e As System.EventArgs) Handles C1FlexGrid1.ChangeEdit
        HasChange = True
    End Sub

    ''' <summary>
    ''' All three buttons start enabled and are then narrowed by the selected row: no row disables
    ''' all of them, row 1 cannot move up, and the last row cannot move down. With one data row
    ''' (Rows.Count 2), selecting row 1 disables both moves.
    ''' </summary>
    Private Sub C1FlexGrid1_SelChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles C1FlexGrid1.SelChange
        Try
            删除.Enabled = True
            上移.Enabled = True
            下移.Enabled = True
            Dim sel As Integer = C1FlexGrid1.RowSel
            If sel < 0 Then
                删除.Enabled = False
                上移.Enabled = False
                下移.Enabled = False
            ElseIf sel = 1 Then
                上移.Enabled = False
                下移.Enabled = (sel < C1FlexGrid1.Rows.Count - 1)
            ElseIf sel = C1FlexGrid1.Rows.Count - 1 Then
                下移.Enabled = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Any selection reloads the grid from the database and discards unsaved edits; BeforeSelect
    ''' has already offered to save them.
    ''' </summary>
    Private Sub TreeView1_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
        取消.PerformClick()
    End Sub
    Private Sub 新增_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 新增.Click
        Try
            ' Appends an empty row at the bottom; AddNumber then gives it the next number.
            C1FlexGrid1.Rows.Count += 1
            AddNumber()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 删除_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 删除.Click
        Try
            ' With no selection RowSel is -1 and Remove throws, which is reported by the message
            ' box.
            C1FlexGrid1.Rows.Remove(C1FlexGrid1.RowSel)
            AddNumber()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub 上移_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 上移.Click
        Try
            ' Only the row's position matters for the saved order, because 保存 writes 排序 from the
            ' row index; AddNumber just refreshes the visible numbers.
            C1FlexGrid1.Rows(C1FlexGrid1.RowSel).Move(C1FlexGrid1.RowSel - 1)
            AddNumber()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub
    Private Sub 下移_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 下移.Click
        Try
            C1FlexGrid1.Rows(C1FlexGrid1.RowSel).Move(C1FlexGrid1.RowSel + 1)
            AddNumber()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Keeps only the header row and hides both columns, so the root node shows an empty grid. For
    ''' a category, it appends one row per 项目值 in 排序 order, with the row number in column 0.
    ''' HasChange is cleared because the grid now matches the database.
    ''' </summary>
    Private Sub 取消_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 取消.Click
        Try
            C1FlexGrid1.Rows.Count = 1
            C1FlexGrid1.Cols(0).Visible = False
            C1FlexGrid1.Cols(1).Visible = False
            If TreeView1.SelectedNode.ImageIndex = 1 Then
                C1FlexGrid1.Cols(0).Visible = True
                C1FlexGrid1.Cols(1).Visible = True
                C1FlexGrid1.Cols(1).Caption = TreeView1.SelectedNode.Text
                ' OleDb binds "?" placeholders by position, so parameters must be added in query
                ' order.
                Cmd = New OleDb.OleDbCommand("SELECT 项目值 FROM 基础资料 WHERE 选项卡=? ORDER BY 排序 ASC", FrmLogin.SystemCon)
                Cmd.Parameters.AddWithValue("?", TreeView1.SelectedNode.Text)
                Myreader = Cmd.ExecuteReader
                Do While Myreader.Read
                    C1FlexGrid1.Rows.Count += 1
                    C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1)(1) = Myreader("项目值")
                    C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1)(0) = CStr(C1FlexGrid1.Rows.Count - 1)
                Loop
                Myreader.Close()
            End If
            HasChange = False
        Catch ex As Exception
            If Myreader IsNot Nothing AndAlso Not Myreader.IsClosed Then Myreader.Close()
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Saving replaces the category's contents: all of its rows are deleted, then one row is
    ''' inserted per grid row, inside one transaction. Grid values A, B and C become (category, A,
    ''' 1), (category, B, 2) and (category, C, 3). Nothing happens while the root is selected.
    ''' </summary>
    Private Sub 保存_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 保存.Click
        Dim tran As OleDb.OleDbTransaction = Nothing
        Try
            If TreeView1.SelectedNode.ImageIndex = 1 Then
                C1FlexGrid1.Focus()
                Cmd = New OleDb.OleDbCommand("DELETE * FROM 基础资料 WHERE 选项卡=?", FrmLogin.SystemCon)
                ' Every command run on the connection while this transaction is open must have
                ' Transaction set, which is why each INSERT command below assigns it again.
                tran = FrmLogin.SystemCon.BeginTransaction()
                Cmd.Transaction = tran
                Cmd.Parameters.AddWithValue("?", TreeView1.SelectedNode.Text)
                Cmd.ExecuteNonQuery()
                For i As Short = 1 To C1FlexGrid1.Rows.Count - 1
                    Cmd = New OleDb.OleDbCommand("INSERT INTO 基础资料(选项卡,项目值,排序) VALUES (?,?,?)", FrmLogin.SystemCon)
                    Cmd.Transaction = tran
                    Cmd.Parameters.AddWithValue("?", TreeView1.SelectedNode.Text)
                    ' Convert.ToString turns an empty cell into an empty string, so blank rows are
                    ' still saved.
                    Cmd.Parameters.AddWithValue("?", Convert.ToString(C1FlexGrid1.Rows(i)(1)))
                    Cmd.Parameters.AddWithValue("?", i.ToString)
                    Cmd.ExecuteNonQuery()
                Next
                tran.Commit()
                HasChange = False
                MsgBox("保存成功！", MsgBoxStyle.Information)
            End If
        Catch ex As Exception
            ' After Commit the transaction's Connection is Nothing, so a failure after commit
            ' triggers no rollback.
            If tran IsNot Nothing AndAlso tran.Connection IsNot Nothing Then tran.Rollback()
            MsgBox(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Filter index 1 (xls) and 3 (all files) write an Excel workbook, and index 2 writes
    ''' comma-separated Unicode text including the header row.
    ''' </summary>
    Private Sub 导出_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 导出.Click
        Try
            If C1FlexGrid1.Rows.Count > 0 Then
                Dim sfd As New SaveFileDialog
                sfd.Filter = "Microsoft Excel(*.xls)|*.xls|文本文件 (*.txt)|*.txt|所有文件(*.*)|*.*"
                sfd.AddExtension = True
                sfd.FileName = TreeView1.SelectedNode.Text
                If sfd.ShowDialog = Windows.Forms.DialogResult.OK Then
                    Select Case sfd.FilterIndex
                        Case 1, 3
                            Dim book As New C1.C1Excel.C1XLBook
                            Dim sheet As C1.C1Excel.XLSheet = book.Sheets(0)
                            ' The sheet takes the form's window caption as its name.
                            sheet.Name = Text
                            For c As Short = 0 To C1FlexGrid1.Cols.Count - 1
                                ' Grid row r maps to sheet row r, so the captions in sheet row 0
                                ' take the place of the grid's fixed header row.
                                sheet(0, c).Value = C1FlexGrid1.Cols(c).Caption
                                sheet.Columns(c).Width = C1.C1Excel.C1XLBook.PixelsToTwips(C1FlexGrid1.Cols(c).Width)
                                sheet.Columns(c).Visible = C1FlexGrid1.Cols(c).Visible
                                For r As Short = 1 To C1FlexGrid1.Rows.Count - 1
                                    If C1FlexGrid1.Cols(c).Visible Then
                                        ' Date columns are written as short-date text; hidden
                                        ' columns keep their width and caption but receive no cell
                                        ' values.
                                        If C1FlexGrid1.Cols(c).DataType Is GetType(Date) AndAlso C1FlexGrid1(r, c) IsNot Nothing AndAlso C1FlexGrid1(r, c).ToString <> "" Then
                                            sheet(r, c).Value = Format(C1FlexGrid1(r, c), "d")
                                        Else
                                            sheet(r, c).Value = C1FlexGrid1(r, c)
                                        End If
                                    End If
                                Next
                            Next
                            book.Save(sfd.FileName)
                        Case 2
                            C1FlexGrid1.SaveGrid(sfd.FileName, C1.Win.C1FlexGrid.FileFormatEnum.TextComma, C1.Win.C1FlexGrid.FileFlags.IncludeFixedCells, System.Text.Encoding.Unicode)
                    End Select
                    MsgBox("导出""" & sfd.FileName & """成功！", MsgBoxStyle.Information)
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' During BeforeSelect, SelectedNode is still the node being left, so a save here writes to the
    ''' old category. Declining does not cancel the move, and the following reload drops the edits.
    ''' </summary>
    Private Sub TreeView1_BeforeSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles TreeView1.BeforeSelect
        Try
            If HasChange Then
                If MsgBox("数据已修改，是否保存？", MsgBoxStyle.Information + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    保存.PerformClick()
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' The mapping grid in Frm导入 gets one row whose 表格列名 is this grid's column 1 caption. After OK,
    ''' each source row in the chosen range appends one row here and takes its column 1 value from
    ''' the source column whose caption matches that mapping row. Choosing 全部 widens the range to
    ''' every data row of the source.
    ''' </summary>
    Private Sub 导入_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 导入.Click
        Try
            If C1FlexGrid1.Rows.Count > 0 Then
                Dim form As New Frm导入
                form.C1FlexGrid1.Rows.Count += 1
                form.C1FlexGrid1.Rows(1).Item("表格列名") = C1FlexGrid1.Cols(1).Caption
                If form.ShowDialog = Windows.Forms.DialogResult.OK Then
                    ' Overwrite mode drops all current data rows before appending.
                    If form.覆盖导入.Checked = True Then C1FlexGrid1.Rows.Count = 1
                    If form.全部.Checked = True Then
                        form.起始行.Value = 1
                        form.终止行.Value = form.Flex.Rows.Count - 1
                    End If
                    For i As Short = Convert.ToInt16(form.起始行.Value) To Convert.ToInt16(form.终止行.Value)
                        C1FlexGrid1.Rows.Count += 1
                        For j As Short = 1 To form.C1FlexGrid1.Rows.Count - 1
                            For c As Short = 0 To form.Flex.Cols.Count - 1
                                ' And does not short-circuit, so GetDataDisplay runs even when the
                                ' caption differs. A later matching column overwrites an earlier
                                ' one, and with no match the appended row stays empty.
                                If form.C1FlexGrid1(j, 1) = form.Flex.Cols(c).Caption And Not IsNothing(form.Flex.GetDataDisplay(i, c)) Then
                                    C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1)(1) = form.Flex.GetDataDisplay(i, c)
                                End If
                            Next
                        Next
                    Next
                    ' An import only changes the grid; nothing reaches the database until 保存.
                    AddNumber()
                    MsgBox("导入成功！", MsgBoxStyle.Information)
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' A category exists only through its rows, so adding one inserts a row with only 选项卡 set,
    ''' which makes the DISTINCT query list it. Its 项目值 is null, so the new category loads with one
    ''' empty row. Cancelling the InputBox returns an empty string and is rejected like empty input.
    ''' </summary>
    Private Sub 新增分类_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 新增分类.Click
        Try
            Dim myString As String = InputBox("新建分类：")
            Select Case True
                Case myString = ""
                    MsgBox("分类内容不能为空！", MsgBoxStyle.Exclamation)
                Case TreeView1.Nodes(0).Nodes.Find(myString, False).Length <> 0
                    MsgBox("分类""" & myString & """已存在！", MsgBoxStyle.Exclamation)

                Case Else
                    Cmd = New OleDb.OleDbCommand("INSERT INTO 基础资料(选项卡) VALUES (?)", FrmLogin.SystemCon)
                    Cmd.Parameters.AddWithValue("?", myString)
                    Cmd.ExecuteNonQuery()
                    ' The Load handler is called directly to rebuild the tree before the new node
                    ' is looked up.
                    Frm基础资料总表_Load(sender, e)
                    TreeView1.SelectedNode = TreeView1.Nodes(0).Nodes.Find(myString, False)(0)
            End Select
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' An unchanged name matches the empty second case and does nothing. Otherwise the UPDATE
    ''' renames every row of the category, and the tree is rebuilt and reselected.
    ''' </summary>
    Private Sub 修改分类_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 修改分类.Click
        Try
            Dim myString As String = InputBox("修改分类：", , TreeView1.SelectedNode.Text)
            Select Case True
                Case myString = ""
                    MsgBox("分类内容不能为空！", MsgBoxStyle.Exclamation)
                Case myString = TreeView1.SelectedNode.Text
                Case TreeView1.Nodes(0).Nodes.Find(myString, False).Length <> 0
                    MsgBox("分类""" & myString & """已存在！", MsgBoxStyle.Exclamation)
                Case Else
                    Cmd = New OleDb.OleDbCommand("UPDATE 基础资料 SET 选项卡=? WHERE 选项卡=?", FrmLogin.SystemCon)
                    Cmd.Parameters.AddWithValue("?", myString)
                    Cmd.Parameters.AddWithValue("?", TreeView1.SelectedNode.Text)
                    Cmd.ExecuteNonQuery()
                    Frm基础资料总表_Load(sender, e)
                    TreeView1.SelectedNode = TreeView1.Nodes(0).Nodes.Find(myString, False)(0)
            End Select
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes every row of the category, rebuilds the tree and selects the root, which shows an
    ''' empty grid through 取消.
    ''' </summary>
    Private Sub 删除分类_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 删除分类.Click
        Try
            If MsgBox("确定删除""" & TreeView1.SelectedNode.Text & """吗？", MsgBoxStyle.Information + MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
                Cmd = New OleDb.OleDbCommand("DELETE * FROM 基础资料 WHERE 选项卡=?", FrmLogin.SystemCon)
                Cmd.Parameters.AddWithValue("?", TreeView1.SelectedNode.Text)
                Cmd.ExecuteNonQuery()
                Frm基础资料总表_Load(sender, e)
                TreeView1.SelectedNode = TreeView1.Nodes(0)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub C1FlexGrid1_EnterCell(ByVal sender As Object, ByVal e As System.EventArgs) Handles C1FlexGrid1.EnterCell
        ' Passes the grid's window handle to FrmMdi.ChangeControlIme each time a cell is entered.
        FrmMdi.ChangeControlIme(sender.Handle)
    End Sub
End Class
