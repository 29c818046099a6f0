Imports System.Data.OleDb
Public Class Frm工资录入
    ''' <summary>
    ''' Shared command object; each method that queries or updates the database assigns a new
    ''' OleDbCommand here before executing, so its value only matters during that one call.
    ''' </summary>
    Private cmd As OleDbCommand
    Private cmd1 As OleDbCommand
    ''' <summary>
    ''' Shared reader used by load, AddData, FieldSet, AfterEdit and the piece-wage import. The
    ''' catch blocks close it if it is still open, so a later method can open a fresh reader after a
    ''' failed one.
    ''' </summary>
    Dim Myreader As OleDbDataReader
    Dim Myreader1 As OleDbDataReader
    ''' <summary>
    ''' View bound to the grid, so its Sort and RowFilter decide the grid's row order. 删除 relies on
    ''' this when it turns a grid row into a view index.
    ''' </summary>
    Dim Dv1 As DataView
    ''' <summary>
    ''' In-memory table behind Dv1, rebuilt on each load. Its first column is always ID, and the
    ''' other columns come from configuration rows in the order they were read.
    ''' </summary>
    Dim MyTable As DataTable

    Friend DS1, DSTree As DataSet '定义数据集
    Dim cols As DataColumnCollection
    Dim MyCol As DataColumn
    ''' <summary>
    ''' Formula text from 工资设置, one assignment per line, separated by vbLf. Each line takes the form
    ''' "[name]=expression", which load parses to find the computed columns. AfterEdit and Cal
    ''' append it to the per-row script.
    ''' </summary>
    Dim Formula As String
    ''' <summary>
    ''' Set by cell edits, replace, import and the piece-wage import. Cleared only at the end of a
    ''' completed Save, or when the user declines to save on close.
    ''' </summary>
    Dim HasChange As Boolean
    Dim Sub_TreeNode As String
    Friend Filter As String
    ''' <summary>
    ''' Comma-terminated list of "table.column," entries built at load, for example
    ''' "人事档案.部门,工资表.基本工资,". The table prefix decides where each column is read from, whether it is
    ''' locked in the grid, and whether Save writes it back.
    ''' </summary>
    Dim FixCol As String = ""
    ''' <summary>
    ''' Both dialogs are created once with the form and reused on every click. The find dialog keeps
    ''' its text and options between openings.
    ''' </summary>
    Dim NewFilter As New Frm过滤
    Dim NewFind As New Frm查找和替换
    ''' <summary>
    ''' Position where 查找下一个 and 替换 resume scanning. The row starts at 1 (below the header row) and
    ''' the column at 0. Both are reset each time the find dialog is opened.
    ''' </summary>
    Dim FindRowIndex As Int16
    Dim FindColIndex As Int16
    ''' <summary>
    ''' True once the find dialog has been opened. Save then calls ClearFind so that highlight
    ''' colours are removed before writing.
    ''' </summary>
    Dim Find As Boolean
    ''' <summary>
    ''' Asks whether to save when HasChange is set. Cancel keeps the form open. If Save throws, the
    ''' catch also cancels closing, so the unsaved grid stays on screen with the error shown.
    ''' Substring(0, 4) takes the first four characters of the title, which is the whole title for
    ''' both titles this form handles.
    ''' </summary>
    Private Sub Frm工资录入_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Try
            If HasChange Then
                Select Case MsgBox("是否保存对" + Me.Text.Substring(0, 4) + "的更改？", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNoCancel)
                    Case MsgBoxResult.Yes
                        C1FlexGrid1.Focus()
                        Save()
                    Case MsgBoxResult.No
                        HasChange = False
                    Case MsgBoxResult.Cancel
                        e.Cancel = True
                End Select
            End If
        Catch ex As Exception
            e.Cancel = True
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Fills MyTable with this period's salary rows, using the columns listed in FixCol. The
    ''' Replace makes a 月份 entry declared as a personnel item read from 工资表 instead of 人事档案. FixCol
    ''' already ends in a comma, so "工资表.ID" follows it directly. The period text has "年" turned
    ''' into "." and "月" removed, so that it compares against 月份 as a number of the form year.month.
    ''' </summary>
    Private Sub AddData()
        Dim NewRow1 As DataRow
        Dim StrTmp As String
        cmd = New OleDbCommand("SELECT " & FixCol.Replace("人事档案.月份", "工资表.月份") & "工资表.ID FROM 工资表 INNER JOIN 人事档案 ON 工资表.人事档案ID=人事档案.ID WHERE 月份=" & FrmMdi.当前期间.Text.Replace("年", ".").Replace("月", "") & " AND 人事档案.不参与工资核算=FALSE ORDER BY 人事档案.部门 ASC", FrmLogin.SystemCon)
        Myreader = cmd.ExecuteReader
        Do While Myreader.Read
            NewRow1 = MyTable.NewRow
            NewRow1("ID") = Myreader("ID")
            ' Prefixes are stripped so that each name matches both a MyTable column and a reader
            ' field. 月份 is filled from the period text instead of the reader, so the grid shows
            ' the period as the user sees it.
            For Each StrTmp In FixCol.TrimEnd(",").Replace("工资表.", "").Replace("人事档案.", "").Split(",")
                Select Case StrTmp
                    Case "月份"
                        NewRow1("月份") = FrmMdi.当前期间.Text
                    Case Else
                        NewRow1(StrTmp) = Myreader(StrTmp)
                End Select
            Next
            MyTable.Rows.Add(NewRow1)
        Loop
        Myreader.Close()
        ' AcceptChanges marks the freshly read rows as unchanged. This makes them the baseline
        ' that 取消 (RejectChanges) returns to.
        MyTable.AcceptChanges()
        Dv1.Table = MyTable
        C1FlexGrid1.DataSource = Dv1
        ' The stored sort expression for this window title is re-applied after every fill.
        ' ExecuteScalar returns Nothing when no 排序 row exists, and the view then keeps its current
        ' order.
        cmd = New OleDbCommand("SELECT 排序结果 FROM 排序 WHERE 所属窗体='" & Me.Text & "'", FrmLogin.SystemCon)
        If Not IsNothing(cmd.ExecuteScalar) Then
            Dv1.Sort = CType(cmd.ExecuteScalar, String)
        End If
    End Sub
    ''' <summary>
    ''' Builds the grid according to the window title. For 工资录入 the columns come from 工资项目. For 计件工资
    ''' they come from 列属性, covering this period's piece-wage records. 新增 and 刷新 call this again to
    ''' reload 计件工资, so every structure it fills is recreated here.
    ''' </summary>
    Private Sub FrmGZSJLR_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim StrTmp As String
        Dim NewRow As DataRow
        Dim str As String
        Try
            Select Case Me.Text
                Case "工资录入"
                    导入计件工资合计.Visible = True
                    Dv1 = New DataView
                    cmd = New OleDbCommand("SELECT 列名,数据类型 FROM 工资项目 ORDER BY 排序 ASC", FrmLogin.SystemCon) '读取工资项目
                    MyTable = New DataTable
                    MyTable.TableName = "工资录入"
                    cols = MyTable.Columns
                    MyCol = cols.Add("ID", GetType(Integer))
                    Myreader = cmd.ExecuteReader
                    ' Each configured item becomes a typed MyTable column and a FixCol entry. A
                    ' 数据类型 value outside the six handled cases produces neither, so that item is
                    ' left out of the grid entirely.
                    Do While Myreader.Read()  '按照工资设置定义MyTable的字段
                        Select Case Myreader("数据类型")
                            Case "人事项目"
                                MyCol = cols.Add(Myreader("列名"), GetType(String))
                                FixCol += "人事档案." + Myreader("列名") + ","
                            Case "文本"
                                MyCol = cols.Add(Myreader("列名"), GetType(String))
                                FixCol += "工资表." + Myreader("列名") + ","
                            Case "整数"
                                MyCol = cols.Add(Myreader("列名"), GetType(Integer))
                                FixCol += "工资表." + Myreader("列名") + ","
                            Case "实数"
                                MyCol = cols.Add(Myreader("列名"), GetType(Double))
                                FixCol += "工资表." + Myreader("列名") + ","
                            Case "日期"
                                MyCol = cols.Add(Myreader("列名"), GetType(Date))
                                FixCol += "工资表." + Myreader("列名") + ","

                            Case "是/否"
                                MyCol = cols.Add(Myreader("列名"), GetType(Boolean))
                                FixCol += "工资表." + Myreader("列名") + ","
                        End Select
                    Loop
                    Myreader.Close()
                    ' The order matters. AddData needs MyTable and FixCol complete. FieldSet
                    ' renames grid columns by position, so it must run after the grid is bound.
                    ' The name lookups below depend on the names FieldSet assigns.
                    AddData()
                    FieldSet()
                    ' Columns read from 人事档案 are locked and painted beige. Beige is also the
                    ' marker that AfterEdit and Cal use to choose which columns to read back from
                    ' the script. For these columns, that returns the value the row already had.
                    For Each StrTmp In FixCol.TrimEnd(",").Split(",")
                        If StrTmp.Substring(0, StrTmp.IndexOf(".")) = "人事档案" Then
                            StrTmp = StrTmp.Substring(StrTmp.IndexOf(".") + 1, Len(StrTmp) - StrTmp.IndexOf(".") - 1)
                            C1FlexGrid1.Cols(StrTmp).StyleNew.BackColor = Color.Beige
                            C1FlexGrid1.Cols(StrTmp).AllowEditing = False
                        End If
                    Next

                    ' Only assignment targets that exist as grid columns are locked and painted.
                    ' For a line such as "[实发]=[应发]-[扣款]", IndexOf("=") is 4, so Substring(1, 2)
                    ' yields "实发". The check > 1 skips lines whose "=" comes too early to have a
                    ' bracketed name before it. If 工资设置 has several rows, each overwrites Formula
                    ' and the last one is kept.
                    cmd = New OleDbCommand("SELECT 工资公式 FROM 工资设置", FrmLogin.SystemCon)
                    Myreader = cmd.ExecuteReader
                    Do While Myreader.Read()
                        If Not IsNothing(Myreader("工资公式")) And Not IsDBNull(Myreader("工资公式")) Then
                            Formula = CType(Myreader("工资公式"), String)
                            For Each str In Formula.Split(vbLf)
                                If str.IndexOf("=") > 1 Then
                                    If C1FlexGrid1.Cols.IndexOf(str.Substring(1, str.IndexOf("=") - 2)) <> -1 Then
                                        C1FlexGrid1.Cols(str.Substring(1, str.IndexOf("=") - 2)).StyleNew.BackColor = Color.Beige
                                        C1FlexGrid1.Cols(str.Substring(1, str.IndexOf("=") - 2)).AllowEditing = False
                                    End If
                                End If
                            Next
                        End If
                    Loop
                    Myreader.Close()
                Case "计件工资"
                    ' FixCol is cleared because this branch runs again on reload. Without this,
                    ' each reload would append the whole column list a second time.
                    FixCol = ""
                    新增.Visible = True
                    删除.Visible = True
                    Dv1 = New DataView
                    cmd = New OleDbCommand("SELECT 列名,数据类型 FROM 列属性 WHERE 所属窗体='计件工资' ORDER BY 排序 ASC", FrmLogin.SystemCon) '读取工资项目
                    MyTable = New DataTable
                    MyTable.TableName = "计件工资"
                    cols = MyTable.Columns
                    MyCol = cols.Add("ID", GetType(Integer))
                    Myreader = cmd.ExecuteReader
                    Do While Myreader.Read  '按照列属性定义MyTable的字段
                        Select Case Myreader("数据类型")
                            Case "人事项目"
                                MyCol = cols.Add(Myreader("列名"), GetType(String))
                                FixCol += "人事档案." + Myreader("列名") + ","
                            Case "文本"
                                MyCol = cols.Add(Myreader("列名"), GetType(String))
                                FixCol += "计件工资." + Myreader("列名") + ","
                            Case "整数"
                                MyCol = cols.Add(Myreader("列名"), GetType(Integer))
                                FixCol += "计件工资." + Myreader("列名") + ","
                            Case "实数"
                                MyCol = cols.Add(Myreader("列名"), GetType(Double))
                                FixCol += "计件工资." + Myreader("列名") + ","
                            Case "日期"
                                MyCol = cols.Add(Myreader("列名"), GetType(Date))
                                FixCol += "计件工资." + Myreader("列名") + ","
                            Case "是/否"
                                MyCol = cols.Add(Myreader("列名"), GetType(Boolean))
                                FixCol += "计件工资." + Myreader("列名") + ","
                        End Select
                    Loop
                    Myreader.Close()
                    ' The date range runs from the first day of the period to DateSerial(year,
                    ' month + 1, 0). Day 0 of the following month is the last day of the period's
                    ' month; for example, month 2 gives DateSerial(year, 3, 0), the last day of
                    ' February.
                    cmd = New OleDbCommand("SELECT " & FixCol & "计件工资.ID FROM 计件工资 INNER JOIN 人事档案 ON 计件工资.人事档案ID=人事档案.ID WHERE (计件日期>=#" & Format(CType(FrmMdi.当前期间.Text, Date), "yyyy-MM-dd") & "# AND 计件日期<=#" & DateSerial(CType(FrmMdi.当前期间.Text, Date).Year, CType(FrmMdi.当前期间.Text, Date).Month + 1, 0) & "#)  AND 人事档案.不参与工资核算=FALSE ORDER BY 人事档案.部门 ASC", FrmLogin.SystemCon)
                    Myreader = cmd.ExecuteReader()

                    Do While Myreader.Read()
                        NewRow = MyTable.NewRow
                        NewRow("ID") = Myreader("ID")  '新建并分配新行的值
                        ' Unlike AddData, every column, including any 月份 entry, is copied straight
                        ' from the reader after removing the prefixes.
                        For Each StrTmp In FixCol.TrimEnd(",").Replace("计件工资.", "").Replace("人事档案.", "").Split(",")
                            NewRow(StrTmp) = Myreader(StrTmp)
                        Next
                        MyTable.Rows.Add(NewRow)
                    Loop
                    Myreader.Close()
                    MyTable.AcceptChanges()
                    Dv1.Table = MyTable
                    C1FlexGrid1.DataSource = Dv1
                    cmd = New OleDbCommand("SELECT 排序结果 FROM 排序 WHERE 所属窗体='" & Me.Text & "'", FrmLogin.SystemCon)
                    If Not IsNothing(cmd.ExecuteScalar) Then
                        Dv1.Sort = CType(cmd.ExecuteScalar, String)
                    End If
                    FieldSet()
                    For Each StrTmp In FixCol.TrimEnd(",").Split(",")
                        If StrTmp.Substring(0, StrTmp.IndexOf(".")) = "人事档案" Then
                            StrTmp = StrTmp.Substring(StrTmp.IndexOf(".") + 1, Len(StrTmp) - StrTmp.IndexOf(".") - 1)
                            C1FlexGrid1.Cols(StrTmp).StyleNew.BackColor = Color.Beige
                            C1FlexGrid1.Cols(StrTmp).AllowEditing = False
                        End If
                    Next

                    ' The 工序 and 产品 columns get drop-down editors whose form class is resolved by
                    ' name from the application's product name. Both columns must exist under
                    ' those names after FieldSet, or IndexOf returns -1 and the assignment throws
                    ' into the catch below.
                    CmbGx.DropDownFormClassName = Application.ProductName + ".DropDownForm"
                    CmbGx.DropDownForm.Text = "工序"
                    C1FlexGrid1.Cols(C1FlexGrid1.Cols.IndexOf("工序")).Editor = CmbGx
                    CmbCp.DropDownFormClassName = Application.ProductName + ".DropDownForm"
                    CmbCp.DropDownForm.Text = "产品"
                    C1FlexGrid1.Cols(C1FlexGrid1.Cols.IndexOf("产品")).Editor = CmbCp
                    ' 工价, 废扣工价 and 计件工资合计 are locked, because AfterEdit fills them from the 工价
                    ' table and the wage formula.
                    C1FlexGrid1.Cols("工价").StyleNew.BackColor = Color.Beige
                    C1FlexGrid1.Cols("工价").AllowEditing = False
                    C1FlexGrid1.Cols("废扣工价").StyleNew.BackColor = Color.Beige
                    C1FlexGrid1.Cols("废扣工价").AllowEditing = False
                    C1FlexGrid1.Cols("计件工资合计").StyleNew.BackColor = Color.Beige
                    C1FlexGrid1.Cols("计件工资合计").AllowEditing = False
            End Select
            ' Rows.Count includes the fixed header row, so one is subtracted to give the number of
            ' records.
            FrmMdi.Msg.Text = "记录总数：" & C1FlexGrid1.Rows.Count - 1
        Catch ex As Exception
            If Myreader IsNot Nothing AndAlso Not Myreader.IsClosed Then Myreader.Close()
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the grid back to the database. 工资录入 writes every MyTable row inside one transaction.
    ''' 计件工资 writes every row with individual commands. AcceptChanges runs first, so row states are
    ''' not used to choose rows, and a later 取消 can only return to what was saved here.
    ''' </summary>
    Private Sub Save()
        Dim i As Int16
        Dim StrTmp, StrSql As String
        Dim j As Int16
        Dim DisplayType As String
        Dim Max As Int16
        Dim tr As OleDbTransaction = Nothing
        If Find Then ClearFind()
        C1FlexGrid1.Focus()
        Select Case Me.Text
            Case "工资录入"
                FrmMdi.ProgressBar1.Visible = True
                MyTable.AcceptChanges()
                Max = MyTable.Rows.Count - 1
                Try
                tr = FrmLogin.SystemCon.BeginTransaction()
                For i = 0 To Max
                    ' Percentage of rows done. For example, with 50 rows, i = 49 gives 98.
                    FrmMdi.ProgressBar1.Value = (100 * i) / MyTable.Rows.Count
                    StrSql = ""
                    Dim StrParams As New List(Of Object)
                    ' Only 工资表 columns are written. Personnel columns are display-only here, and
                    ' ID is used in the WHERE clause.
                    For Each StrTmp In FixCol.TrimEnd(",").Split(",")
                        If StrTmp.Substring(0, StrTmp.IndexOf(".")) = "工资表" Then
                            StrTmp = StrTmp.Substring(StrTmp.IndexOf(".") + 1, Len(StrTmp) - StrTmp.IndexOf(".") - 1)
                            DisplayType = MyTable.Columns(StrTmp).DataType.ToString
                            Select Case DisplayType
                                Case "System.Double"
                                    If Not IsDBNull(MyTable.Rows(i)(StrTmp)) Then
                                        ' A Double is written as an unquoted two-decimal literal;
                                        ' for example, 1234.5 becomes 1234.50. The surrounding
                                        ' quotes exist only so that an empty result becomes "''",
                                        ' which turns into Null.
                                        StrSql &= StrTmp & "=" & ("'" & Format(MyTable.Rows(i)(StrTmp), "F2") & "'").Replace("''", "Null").Replace("'", "") & ","
                                    Else
                                        StrSql &= StrTmp & "=Null,"
                                    End If
                                Case "System.Boolean", "System.Int32"
                                    ' DBNull.ToString is empty, so a missing Boolean or Int32
                                    ' produces "''" and is written as Null. A present value is
                                    ' written with its ToString text, for example True.
                                    StrSql &= StrTmp & "=" & ("'" & MyTable.Rows(i)(StrTmp).ToString & "'").Replace("''", "Null").Replace("'", "") & ","
                                Case "System.String"
                                    ' Text goes through positional "?" parameters. Each "?" is
                                    ' appended to StrSql in the same pass that adds its value to
                                    ' StrParams, which keeps the two in the same order. An empty
                                    ' string is saved as DBNull.
                                    StrSql &= StrTmp & "=?,"
                                    If MyTable.Rows(i)(StrTmp).ToString = "" Then
                                        StrParams.Add(DBNull.Value)
                                    Else
                                        StrParams.Add(MyTable.Rows(i)(StrTmp).ToString)
                                    End If
                                Case "System.DateTime"
                                    ' An empty date yields "##", which becomes Null. Otherwise the
                                    ' value's ToString text is wrapped as a # date literal.
                                    StrSql &= StrTmp & "=" & ("#" & MyTable.Rows(i)(StrTmp).ToString & "#").Replace("##", "Null") & ","
                            End Select
                        End If
                    Next
                    ' One UPDATE per row, keyed by ID. Every command is enlisted in tr, so the
                    ' commit covers all rows together.
                    cmd = New OleDbCommand("UPDATE 工资表 SET " & StrSql.TrimEnd(",") & " WHERE ID=" & MyTable.Rows(i)("ID").ToString, FrmLogin.SystemCon, tr)
                    For Each StrParam As Object In StrParams
                        cmd.Parameters.AddWithValue("?", StrParam)
                    Next
                    cmd.ExecuteNonQuery()
                Next
                tr.Commit()
                Catch ex As Exception
                    ' On any failure, the transaction is rolled back if it is still attached to a
                    ' connection. The exception is then rethrown, so the caller's handler reports
                    ' it and HasChange stays set.
                    If tr IsNot Nothing AndAlso tr.Connection IsNot Nothing Then tr.Rollback()
                    Throw
                End Try
                FrmMdi.ProgressBar1.Visible = False
            Case "计件工资"
                MyTable.AcceptChanges()
                Max = MyTable.Rows.Count - 1
                For i = 0 To Max
                    ' The column list is fixed rather than taken from FixCol. Numeric fields use
                    ' the same "''" to Null conversion. 产品 and 工序 are the only parameters, in that
                    ' order, matching the two "?" placeholders. These rows are written without a
                    ' transaction.
                    cmd = New OleDbCommand("UPDATE 计件工资 SET 计件日期=#" & MyTable.Rows(i)("计件日期").ToString & "#,产品=?,工序=?,合格数量=" & ("'" & MyTable.Rows(i)("合格数量").ToString & "'").Replace("''", "Null").Replace("'", "") & ",工价=" & ("'" & MyTable.Rows(i)("工价").ToString & "'").Replace("''", "Null").Replace("'", "") & ",工废数量=" & ("'" & MyTable.Rows(i)("工废数量").ToString & "'").Replace("''", "Null").Replace("'", "") & ",废扣工价=" & ("'" & MyTable.Rows(i)("废扣工价").ToString & "'").Replace("''", "Null").Replace("'", "") & ",计件工资合计=" & ("'" & MyTable.Rows(i)("计件工资合计").ToString & "'").Replace("''", "Null").Replace("'", "") & " WHERE ID=" & MyTable.Rows(i)("ID").ToString, FrmLogin.SystemCon)
                    cmd.Parameters.AddWithValue("?", IIf(MyTable.Rows(i)("产品").ToString = "", DBNull.Value, MyTable.Rows(i)("产品").ToString))
                    cmd.Parameters.AddWithValue("?", IIf(MyTable.Rows(i)("工序").ToString = "", DBNull.Value, MyTable.Rows(i)("工序").ToString))
                    cmd.ExecuteNonQuery()
                Next
        End Select
        ' Reached only when every UPDATE succeeded, because both branches either finish their loop
        ' or throw.
        HasChange = False
    End Sub
    Private Sub 保存_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 保存.Click

        ' There is no Try here. An exception from Save leaves this handler before the success
        ' message is shown.
        Save()
        MsgBox("保存成功！", MsgBoxStyle.Information)
    End Sub

    ''' <summary>
    ''' For each ticked person in the multi-select dialog, inserts a 计件工资 record dated on the last
    ''' day of the period. Grid row 0 is the header, so scanning starts at 1. The whole form is
    ''' reloaded after each insert, so the new rows appear at once.
    ''' </summary>
    Private Sub 新增_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 新增.Click
        Dim i As Int16
        Try
            Using SelectFrm As New Frm人员选择
            SelectFrm.Multi = True
            If SelectFrm.ShowDialog = Windows.Forms.DialogResult.OK Then
                For i = 1 To SelectFrm.C1FlexGrid1.Rows.Count - 1
                    If SelectFrm.C1FlexGrid1.Rows(i)("选中") = True Then
                        cmd = New OleDbCommand("INSERT INTO 计件工资(计件日期,人事档案ID) VALUES ('" & DateSerial(CType(FrmMdi.当前期间.Text, Date).Year, CType(FrmMdi.当前期间.Text, Date).Month + 1, 0) & "','" & SelectFrm.C1FlexGrid1.Rows(i)("ID").ToString & "')", FrmLogin.SystemCon)
                        cmd.ExecuteNonQuery()
                        FrmGZSJLR_Load(sender, e)
                    End If
                Next
            End If
            End Using
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 删除_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 删除.Click
        Try
            If C1FlexGrid1.RowSel > 0 Then
                ' The grid's data rows start at 1 while view indexes start at 0, hence RowSel - 1.
                ' Reading through Dv1 picks the record shown at that position under the current
                ' sort and filter. The database row is deleted before the view row is removed.
                cmd = New OleDbCommand("DELETE * FROM 计件工资 WHERE ID=" & Dv1(C1FlexGrid1.RowSel - 1)("ID").ToString, FrmLogin.SystemCon)
                cmd.ExecuteNonQuery()
                Dv1.Delete(C1FlexGrid1.RowSel - 1)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' After the sort dialog returns OK, the sort expression is read back from the 排序 table for
    ''' this title, the same way load and AddData apply it.
    ''' </summary>
    Private Sub 排序_Click(ByVal sender As Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 排序.Click
        Dim SortFrm As Frm排序
        Try
            SortFrm = New Frm排序
            SortFrm.Text = Me.Text
            If SortFrm.ShowDialog = Windows.Forms.DialogResult.OK Then
                cmd = New OleDbCommand("SELECT 排序结果 FROM 排序 WHERE 所属窗体='" & Me.Text & "'", FrmLogin.SystemCon)
                If Not IsNothing(cmd.ExecuteScalar) Then
                    Dv1.Sort = CType(cmd.ExecuteScalar, String)
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The filter dialog is given MyTable and the window title. Its SQLresult is used directly as
    ''' the view's RowFilter, so only the displayed rows change, not the data.
    ''' </summary>
    Private Sub 过滤_Click(ByVal sender As Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 过滤.Click

        Try
            NewFilter.FilterTable = MyTable
            NewFilter.Text = Me.Text
            If NewFilter.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Dv1.RowFilter = NewFilter.SQLresult
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Once the column-property dialog returns OK, FieldSet reapplies names, widths, visibility and
    ''' formats from 列属性 to the existing grid columns.
    ''' </summary>
    Private Sub 列属性_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 列属性.Click

        Dim 列属性Frm As Frm列属性
        Try
            列属性Frm = New Frm列属性
            列属性Frm.Text = Me.Text
            If 列属性Frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                FieldSet()
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Formats grid columns purely by position. The nth 列属性 row for this title, ordered by 排序, is
    ''' applied to grid column n, starting at index 1 because column 0 is the fixed column. That
    ''' ordering must therefore line up with the bound table's column order. Name and Caption are
    ''' both set to 列名, which later name lookups, export captions and width saving all rely on.
    ''' </summary>
    Private Sub FieldSet()
        Dim j As Int16
        Try
            cmd = New OleDbCommand("SELECT 列名,列宽,显示,数据类型 FROM 列属性 WHERE 所属窗体='" & Me.Text & "' ORDER BY 排序 ASC", FrmLogin.SystemCon)
            Myreader = cmd.ExecuteReader
            j = 1
            Do While Myreader.Read
                C1FlexGrid1.Cols(j).Name = Myreader("列名")
                C1FlexGrid1.Cols(j).Caption = Myreader("列名")
                C1FlexGrid1.Cols(j).Width = Myreader("列宽")
                C1FlexGrid1.Cols(j).Visible = Myreader("显示")
                C1FlexGrid1.Cols(j).TextAlignFixed = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                Select Case Myreader("数据类型")
                    Case "日期"
                        C1FlexGrid1.Cols(j).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                        C1FlexGrid1.Cols(j).DataType = GetType(Date)
                        ' Date columns show yyyy-MM-dd and real columns show N2. The find routines
                        ' convert numeric and date search text to these same display forms.
                        C1FlexGrid1.Cols(j).Format = "yyyy-MM-dd"
                    Case "实数"
                        C1FlexGrid1.Cols(j).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.RightCenter
                        C1FlexGrid1.Cols(j).DataType = GetType(Double)
                        C1FlexGrid1.Cols(j).Format = "N2"
                    Case "整数"
                        C1FlexGrid1.Cols(j).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.RightCenter
                        C1FlexGrid1.Cols(j).DataType = GetType(Int32)
                    Case "是/否"
                        C1FlexGrid1.Cols(j).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                        C1FlexGrid1.Cols(j).DataType = GetType(Boolean)
                    Case "文本", "人事项目"
                        C1FlexGrid1.Cols(j).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter
                        C1FlexGrid1.Cols(j).DataType = GetType(String)
                End Select
                j += 1
            Loop
            Myreader.Close()
        Catch ex As Exception
            If Myreader IsNot Nothing AndAlso Not Myreader.IsClosed Then Myreader.Close()
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Recalculates the edited row from the grid's values. In 工资录入 mode this runs the salary
    ''' formula; in 计件工资 mode it looks up prices and the piece total. Nothing is recalculated when
    ''' the edited cell is empty.
    ''' </summary>
    Private Sub C1FlexGrid1_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles C1FlexGrid1.AfterEdit
        Dim i As Int16
        Dim StrTmp As String
        Dim ColValue As Object
        Try
            Select Case Me.Text
                Case "工资录入"
                    If Not IsDBNull(C1FlexGrid1.GetData(e.Row, e.Col)) Then
                        ' An edited value shown as 0.00 (real) or 0 (integer) is cleared, so zero
                        ' amounts are stored as empty and later saved as Null.
                        If (C1FlexGrid1.GetDataDisplay(e.Row, e.Col) = "0.00" And C1FlexGrid1.Cols(e.Col).DataType Is GetType(Double)) Or (C1FlexGrid1.GetDataDisplay(e.Row, e.Col) = "0" And C1FlexGrid1.Cols(e.Col).DataType Is GetType(Int32)) Then
                            C1FlexGrid1.Clear(C1.Win.C1FlexGrid.ClearFlags.Content, e.Row, e.Col, e.Row, e.Col)
                        End If
                        StrTmp = ""
                        ' Builds one script line per column, with bracketed captions as variable
                        ' names. Empty numeric cells become 0 so that formulas can still do
                        ' arithmetic. Empty text, Boolean and date cells are left out. Strings go
                        ' through ScriptString. The Select Case True takes the first case whose
                        ' condition is true.
                        For i = 0 To C1FlexGrid1.Cols.Count - 1
                            Select Case CBool(True)
                                Case C1FlexGrid1.Cols(i).DataType Is GetType(Double) Or C1FlexGrid1.Cols(i).DataType Is GetType(Int32)
                                    If IsDBNull(C1FlexGrid1.GetData(e.Row, i)) Then
                                        StrTmp &= "[" & C1FlexGrid1.Cols(i).Caption & "]=0" & vbLf
                                    Else
                                        StrTmp &= "[" & C1FlexGrid1.Cols(i).Caption & "]=" & C1FlexGrid1.GetData(e.Row, i).ToString & vbLf
                                    End If
                                Case C1FlexGrid1.Cols(i).DataType Is GetType(String)
                                    If Not IsDBNull(C1FlexGrid1.GetData(e.Row, i)) Then
                                        StrTmp &= "[" & C1FlexGrid1.Cols(i).Caption & "]=" & ScriptString(C1FlexGrid1.GetData(e.Row, i).ToString) & vbLf
                                    End If
                                Case C1FlexGrid1.Cols(i).DataType Is GetType(Boolean)
                                    If Not IsDBNull(C1FlexGrid1.GetData(e.Row, i)) Then
                                        StrTmp &= "[" & C1FlexGrid1.Cols(i).Caption & "]=" & C1FlexGrid1.GetData(e.Row, i).ToString & vbLf
                                    End If
                                Case C1FlexGrid1.Cols(i).DataType Is GetType(Date)
                                    If Not IsDBNull(C1FlexGrid1.GetData(e.Row, i)) Then
                                        StrTmp &= "[" & C1FlexGrid1.Cols(i).Caption & "]=#" & C1FlexGrid1.GetData(e.Row, i).ToString & "#" & vbLf
                                    End If
                            End Select
                        Next
                        ' The row's assignments come first and Formula after them. Formula lines
                        ' can therefore read this row's values and overwrite the computed
                        ' variables before Eval reads them.
                        StrTmp += Formula
                        AxScriptControl1.AddCode(StrTmp)
                        ' Every beige column is read back from the script. A numeric result of "0"
                        ' is not written, so that cell keeps its previous content rather than
                        ' showing a zero.
                        For i = 0 To C1FlexGrid1.Cols.Count - 1
                            If C1FlexGrid1.Cols(i).StyleDisplay.BackColor = Color.Beige Then
                                ColValue = AxScriptControl1.Eval("[" & C1FlexGrid1.Cols(i).Caption & "]")
                                Select Case CBool(True)
                                    Case C1FlexGrid1.Cols(i).DataType Is GetType(Double) Or C1FlexGrid1.Cols(i).DataType Is GetType(Int32)
                                        If ColValue <> "0" Then
                                            C1FlexGrid1(e.Row, i) = ColValue
                                        End If
                                    Case Else
                                        C1FlexGrid1(e.Row, i) = ColValue
                                End Select
                            End If
                        Next
                    End If
                Case "计件工资"
                    If e.Row > 0 Then
                        ' Changing 产品 or 工序 looks up their price pair in 工价. Each matching row
                        ' sets both prices and the total 工价 × 合格数量 − 废扣工价 × 工废数量. For example, 2 ×
                        ' 100 − 0.5 × 4 = 198. Editing any other column only recomputes the total
                        ' from the prices already in the row.
                        If C1FlexGrid1.Cols(e.Col).Name = "产品" Or C1FlexGrid1.Cols(e.Col).Name = "工序" Then
                            cmd = New OleDbCommand("SELECT 工价,废扣工价 FROM 工价 WHERE 产品=? AND 工序=?", FrmLogin.SystemCon)
                            cmd.Parameters.AddWithValue("?", "" & C1FlexGrid1.Rows(e.Row).Item("产品"))
                            cmd.Parameters.AddWithValue("?", "" & C1FlexGrid1.Rows(e.Row).Item("工序"))
                            Myreader = cmd.ExecuteReader
                            Do While Myreader.Read
                                C1FlexGrid1.Rows(e.Row).Item("工价") = Myreader("工价")
                                C1FlexGrid1.Rows(e.Row).Item("废扣工价") = Myreader("废扣工价")
                                C1FlexGrid1.Rows(e.Row).Item("计件工资合计") = C1FlexGrid1.Rows(e.Row).Item("工价") * C1FlexGrid1.Rows(e.Row).Item("合格数量") - C1FlexGrid1.Rows(e.Row).Item("废扣工价") * C1FlexGrid1.Rows(e.Row).Item("工废数量")
                            Loop
                            Myreader.Close()
                        Else
                            C1FlexGrid1.Rows(e.Row).Item("计件工资合计") = C1FlexGrid1.Rows(e.Row).Item("工价") * C1FlexGrid1.Rows(e.Row).Item("合格数量") - C1FlexGrid1.Rows(e.Row).Item("废扣工价") * C1FlexGrid1.Rows(e.Row).Item("工废数量")
                        End If
                    End If
            End Select

        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Saves the new width to 列属性 under this title and the column's caption. The caption equals 列名
    ''' after FieldSet, so the next load restores the width.
    ''' </summary>
    Private Sub C1FlexGrid1_AfterResizeColumn(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles C1FlexGrid1.AfterResizeColumn
        Try
            cmd = New OleDbCommand("UPDATE 列属性 SET 列宽='" & C1FlexGrid1.Cols(e.Col).Width.ToString & "' WHERE 所属窗体='" & Me.Text & "' AND 列名='" & C1FlexGrid1.Cols(e.Col).Caption & "'", FrmLogin.SystemCon)
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 冻结列_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 冻结列.Click
        Dim s As String
        Try
            ' The prompt shows Frozen − 1, and a zero Frozen shows 0 instead of -1. The entered
            ' count is stored plus one. For example, entering 2 sets Frozen to 3. Negative input
            ' is ignored, and non-numeric input throws into the message below.
            s = InputBox("冻结列：", , CInt(CStr(C1FlexGrid1.Cols.Frozen - 1).Replace("-1", "0")))
            If s <> "" Then
                If CType(s, Double) >= 0 Then
                    C1FlexGrid1.Cols.Frozen = CType(s, Double) + 1
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Closing goes through FormClosing, so unsaved changes still get the save prompt.
    ''' </summary>
    Private Sub 关闭_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 关闭.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Resets highlight colours by applying a style with BackColor cleared to every data row, from
    ''' row 1 through the last column.
    ''' </summary>
    Private Sub ClearFind()
        Dim cs As C1.Win.C1FlexGrid.CellStyle
        Dim cr As C1.Win.C1FlexGrid.CellRange
        Try
            cs = C1FlexGrid1.Styles.Add("ClearFind")
            cs.Clear(C1.Win.C1FlexGrid.StyleElementFlags.BackColor)
            cr = C1FlexGrid1.GetCellRange(1, 0, C1FlexGrid1.Rows.Count - 1, C1FlexGrid1.Cols.Count - 1)
            cr.Style = C1FlexGrid1.Styles.Item("ClearFind")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub 查找和替换_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 查找和替换.Click
        Dim i As Int32
        Try
            ' The handlers are removed before being added, because NewFind lives as long as this
            ' form. Otherwise each opening would attach another copy, and every click would run
            ' several times.
            RemoveHandler NewFind.查找全部.Click, AddressOf 查找全部_Click
            RemoveHandler NewFind.查找下一个.Click, AddressOf 查找下一个_Click
            RemoveHandler NewFind.全部替换.Click, AddressOf 全部替换_Click
            RemoveHandler NewFind.替换.Click, AddressOf 替换_Click
            AddHandler NewFind.查找全部.Click, AddressOf 查找全部_Click
            AddHandler NewFind.查找下一个.Click, AddressOf 查找下一个_Click
            AddHandler NewFind.全部替换.Click, AddressOf 全部替换_Click
            AddHandler NewFind.替换.Click, AddressOf 替换_Click

            ' Only editable columns are offered for whole-column replacement, so locked and
            ' computed columns cannot be chosen there.
            Me.NewFind.R列名.Items.Clear()
            For i = 1 To C1FlexGrid1.Cols.Count - 1
                If C1FlexGrid1.Cols(i).AllowEditing Then
                    Me.NewFind.R列名.Items.Add(C1FlexGrid1.Cols(i).Name)
                End If
            Next
            ' Each opening restarts find-next and single replace from the first data cell.
            FindRowIndex = 1
            FindColIndex = 0
            NewFind.ShowDialog()

            ' Set after the modal dialog closes, so the next Save clears any highlights left by
            ' the search.
            Find = True
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 查找全部_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim i As Int32
        Dim j As Int32
        Dim cs As C1.Win.C1FlexGrid.CellStyle
        Dim StrTmp As String
        Try
            ClearFind()
            StrTmp = ""
            Select Case True
                ' The search text is converted to the grid's display forms. For example, numeric
                ' "1234.5" becomes "1,234.50" to match N2 columns, and a date becomes yyyy-MM-dd.
                ' The raw text is also tried, so either form matches.
                Case IsNumeric(NewFind.F查找内容.Text)
                    StrTmp = Format(CType(NewFind.F查找内容.Text, Double), "###,##0.00")
                Case IsDate(NewFind.F查找内容.Text)
                    StrTmp = Format(CType(NewFind.F查找内容.Text, Date), "yyyy-MM-dd")
                Case Else
                    StrTmp = NewFind.F查找内容.Text
            End Select
            cs = C1FlexGrid1.Styles.Add("Find")
            cs.BackColor = Color.FromArgb(222, 239, 199)
            For i = 1 To Me.C1FlexGrid1.Rows.Count - 1
                For j = 0 To C1FlexGrid1.Cols.Count - 1
                    ' A cell matches on equality when 精确匹配 is ticked, and on containment
                    ' otherwise. Every branch also requires 突出显示, so with it unticked nothing is
                    ' highlighted.
                    If (C1FlexGrid1.GetDataDisplay(i, j) = StrTmp And NewFind.F精确匹配.Checked And NewFind.F突出显示.Checked) Or (C1FlexGrid1.GetDataDisplay(i, j).IndexOf(StrTmp) <> -1 And Not NewFind.F精确匹配.Checked And NewFind.F突出显示.Checked) Or (C1FlexGrid1.GetDataDisplay(i, j) = NewFind.F查找内容.Text And NewFind.F精确匹配.Checked And NewFind.F突出显示.Checked) Or (C1FlexGrid1.GetDataDisplay(i, j).IndexOf(NewFind.F查找内容.Text) <> -1 And Not NewFind.F精确匹配.Checked And NewFind.F突出显示.Checked) Then
                        Me.C1FlexGrid1.SetCellStyle(i, j, cs)
                    End If
                Next
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Highlights only the next match, scanning from the stored position. The next column after the
    ''' hit is stored, so the following click continues past it.
    ''' </summary>
    Private Sub 查找下一个_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim i As Int32
        Dim j As Int32
        Dim cs As C1.Win.C1FlexGrid.CellStyle
        Dim StrTmp As String
        Try
            ClearFind()
            StrTmp = ""
            Select Case True
                Case IsNumeric(NewFind.F查找内容.Text)
                    StrTmp = Format(CType(NewFind.F查找内容.Text, Double), "###,##0.00")
                Case IsDate(NewFind.F查找内容.Text)
                    StrTmp = Format(CType(NewFind.F查找内容.Text, Date), "yyyy-MM-dd")
                Case Else
                    StrTmp = NewFind.F查找内容.Text
            End Select
            cs = C1FlexGrid1.Styles.Add("Find")
            cs.BackColor = Color.FromArgb(222, 239, 199)
            For i = FindRowIndex To Me.C1FlexGrid1.Rows.Count - 1
                For j = FindColIndex To C1FlexGrid1.Cols.Count - 1
                    If (C1FlexGrid1.GetDataDisplay(i, j) = StrTmp And NewFind.F精确匹配.Checked And NewFind.F突出显示.Checked) Or (C1FlexGrid1.GetDataDisplay(i, j).IndexOf(StrTmp) <> -1 And Not NewFind.F精确匹配.Checked And NewFind.F突出显示.Checked) Or (C1FlexGrid1.GetDataDisplay(i, j) = NewFind.F查找内容.Text And NewFind.F精确匹配.Checked And NewFind.F突出显示.Checked) Or (C1FlexGrid1.GetDataDisplay(i, j).IndexOf(NewFind.F查找内容.Text) <> -1 And Not NewFind.F精确匹配.Checked And NewFind.F突出显示.Checked) Then
                        Me.C1FlexGrid1.SetCellStyle(i, j, cs)
                        FindColIndex = j + 1
                        FindRowIndex = i
                        Exit Sub
                    End If
                Next
                ' Moving to a new row restarts the column at 0. Reaching the end of the last row
                ' without a hit reports that the search is complete. FindRowIndex then stays put,
                ' so later clicks keep reporting the end until the dialog is reopened.
                If i < C1FlexGrid1.Rows.Count - 1 Then
                    FindColIndex = 0
                Else
                    MsgBox("已查找完毕！", MsgBoxStyle.Information)
                    Exit Sub
                End If
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    Private Sub 全部替换_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim i, j As Int32
        Dim cs As C1.Win.C1FlexGrid.CellStyle
        Dim StrTmp As String
        Try
            ClearFind()
            StrTmp = ""
            Select Case True
                Case IsNumeric(NewFind.R查找内容.Text)
                    StrTmp = Format(CType(NewFind.R查找内容.Text, Double), "###,##0.00")
                Case IsDate(NewFind.R查找内容.Text)
                    StrTmp = Format(CType(NewFind.R查找内容.Text, Date), "yyyy-MM-dd")
                Case Else
                    StrTmp = NewFind.R查找内容.Text
            End Select
            cs = C1FlexGrid1.Styles.Add("Find")
            cs.BackColor = Color.FromArgb(222, 239, 199)
            ' Whole-column mode writes the replacement text into every data row of the chosen
            ' column. An empty replacement clears the column, but only after the user confirms.
            If NewFind.R全列替换.Checked Then
                If NewFind.R列名.Text = "" Then
                    MsgBox("请选择需全列替换的列名！", MsgBoxStyle.Information)
                    Exit Sub
                Else
                    If NewFind.R替换内容.Text = "" Then
                        If MsgBox("确定清除" & Chr(34) & NewFind.R列名.Text & Chr(34) & "内容吗？", MsgBoxStyle.Information + MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
                            For i = 1 To Me.C1FlexGrid1.Rows.Count - 1
                                C1FlexGrid1.Clear(C1.Win.C1FlexGrid.ClearFlags.Content, i, C1FlexGrid1.Cols.IndexOf(NewFind.R列名.Text), i, C1FlexGrid1.Cols.IndexOf(NewFind.R列名.Text))
                                If NewFind.R突出显示.Checked Then
                                    Me.C1FlexGrid1.SetCellStyle(i, C1FlexGrid1.Cols.IndexOf(NewFind.R列名.Text), cs)
                                End If
                            Next
                        Else
                            Exit Sub
                        End If
                    Else

                        For i = 1 To Me.C1FlexGrid1.Rows.Count - 1
                            C1FlexGrid1.Rows(i)(NewFind.R列名.Text) = NewFind.R替换内容.Text
                            If NewFind.R突出显示.Checked Then
                                Me.C1FlexGrid1.SetCellStyle(i, C1FlexGrid1.Cols.IndexOf(NewFind.R列名.Text), cs)
                            End If
                        Next
                    End If
                End If
            Else
                For i = 1 To Me.C1FlexGrid1.Rows.Count - 1
                    For j = 0 To C1FlexGrid1.Cols.Count - 1
                        ' And binds tighter than Or, so each match form is combined with
                        ' AllowEditing, and locked columns are never changed. A partial match
                        ' replaces the whole cell with the replacement text, not just the matched
                        ' part.
                        If ((C1FlexGrid1.GetDataDisplay(i, j) = StrTmp And NewFind.R精确匹配.Checked) Or (C1FlexGrid1.GetDataDisplay(i, j).IndexOf(StrTmp) <> -1 And Not NewFind.R精确匹配.Checked)) And C1FlexGrid1.Cols(j).AllowEditing Or ((C1FlexGrid1.GetDataDisplay(i, j) = NewFind.R查找内容.Text And NewFind.R精确匹配.Checked) Or (C1FlexGrid1.GetDataDisplay(i, j).IndexOf(NewFind.R查找内容.Text) <> -1 And Not NewFind.R精确匹配.Checked)) And C1FlexGrid1.Cols(j).AllowEditing Then
                            C1FlexGrid1(i, j) = NewFind.R替换内容.Text
                            If NewFind.R突出显示.Checked Then Me.C1FlexGrid1.SetCellStyle(i, j, cs)
                        End If
                    Next
                Next
            End If
            ' Not reached when the user cancels or no column was chosen, because those paths exit
            ' early.
            HasChange = True
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub 替换_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim i As Int32
        Dim j As Int32
        Dim cs As C1.Win.C1FlexGrid.CellStyle
        Dim StrTmp As String
        Try
            ClearFind()
            StrTmp = ""
            Select Case True
                Case IsNumeric(NewFind.R查找内容.Text)
                    StrTmp = Format(CType(NewFind.R查找内容.Text, Double), "###,##0.00")
                Case IsDate(NewFind.R查找内容.Text)
                    StrTmp = Format(CType(NewFind.R查找内容.Text, Date), "yyyy-MM-dd")
                Case Else
                    StrTmp = NewFind.R查找内容.Text
            End Select
            cs = C1FlexGrid1.Styles.Add("Find")
            cs.BackColor = Color.FromArgb(222, 239, 199)
            ' Works like 查找下一个 but replaces the first matching editable cell and then stops. The
            ' stored position moves one column past it, so repeated clicks step through the
            ' matches.
            For i = FindRowIndex To Me.C1FlexGrid1.Rows.Count - 1
                For j = FindColIndex To C1FlexGrid1.Cols.Count - 1
                    If ((C1FlexGrid1.GetDataDisplay(i, j) = StrTmp And NewFind.R精确匹配.Checked) Or (C1FlexGrid1.GetDataDisplay(i, j).IndexOf(StrTmp) <> -1 And Not NewFind.R精确匹配.Checked)) And C1FlexGrid1.Cols(j).AllowEditing Or ((C1FlexGrid1.GetDataDisplay(i, j) = NewFind.R查找内容.Text And NewFind.R精确匹配.Checked) Or (C1FlexGrid1.GetDataDisplay(i, j).IndexOf(NewFind.R查找内容.Text) <> -1 And Not NewFind.R精确匹配.Checked)) And C1FlexGrid1.Cols(j).AllowEditing Then
                        C1FlexGrid1(i, j) = NewFind.R替换内容.Text
                        HasChange = True
                        If NewFind.R突出显示.Checked Then Me.C1FlexGrid1.SetCellStyle(i, j, cs)
                        FindColIndex = j + 1
                        FindRowIndex = i
                        Exit Sub
                    End If
                Next
                If i < C1FlexGrid1.Rows.Count - 1 Then
                    FindColIndex = 0
                Else
                    MsgBox("已替换完毕！", MsgBoxStyle.Information)
                    Exit Sub
                End If
            Next
            HasChange = True
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub 取消_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 取消.Click
        Try
            ClearFind()
            ' RejectChanges returns MyTable to the state of its last AcceptChanges, which was set
            ' at load, refresh or the start of the last Save.
            MyTable.RejectChanges()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 刷新_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 刷新.Click
        Try
            Select Case Me.Text
                ' For 工资录入, the existing columns are kept and only the rows are refilled. The sort
                ' is cleared first, and AddData then re-applies the stored sort.
                Case "工资录入"
                    ClearFind()
                    Dv1.Sort = Nothing
                    MyTable.Rows.Clear()
                    AddData()
                Case "计件工资"
                    ' 计件工资 rebuilds the whole form, including its columns and editors.
                    FrmGZSJLR_Load(sender, e)
            End Select
        Catch ex As Exception
            If Myreader IsNot Nothing AndAlso Not Myreader.IsClosed Then Myreader.Close()
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 导出_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 导出.Click


        Dim FileSet As SaveFileDialog
        Dim book As C1.C1Excel.C1XLBook
        Dim sheet As C1.C1Excel.XLSheet
        Dim i As Int16
        Dim j As Int16
        Try
            FileSet = New SaveFileDialog()
            FileSet.Filter = "Microsoft Excel(*.xls)|*.xls|文本文件 (*.txt)|*.txt"
            FileSet.AddExtension = True
            FileSet.FileName = Me.Text
            If FileSet.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' FilterIndex 1 is the Excel entry and 2 is the tab-separated text entry, in the
                ' order of the Filter string.
                Select Case FileSet.FilterIndex
                    Case 1
                        'Excel导出
                        book = New C1.C1Excel.C1XLBook
                        sheet = book.Sheets(0)
                        sheet.Name = Me.Text
                        ' Grid column i goes to sheet column i − 1, with captions in sheet row 0
                        ' and grid row j in sheet row j. Widths are converted from pixels to
                        ' twips. Hidden columns keep their width and hidden state but receive no
                        ' cell values.
                        For i = 1 To C1FlexGrid1.Cols.Count - 1
                            sheet(0, i - 1).Value = C1FlexGrid1.Cols(i).Caption
                            sheet.Columns(i - 1).Width = C1.C1Excel.C1XLBook.PixelsToTwips(C1FlexGrid1.Cols(i).Width)
                            sheet.Columns(i - 1).Visible = C1FlexGrid1.Cols(i).Visible
                            For j = 1 To C1FlexGrid1.Rows.Count - 1
                                If C1FlexGrid1.Cols(i).Visible Then
                                    If C1FlexGrid1.Cols(i).DataType Is GetType(Date) And C1FlexGrid1(j, i).ToString <> "" Then
                                        sheet(j, i - 1).Value = Format(C1FlexGrid1(j, i), "d") '日期按照默认格式输出
                                    Else
                                        sheet(j, i - 1).Value = C1FlexGrid1(j, i)  '数据表的列多1，而excel中的列没有这列
                                    End If
                                End If
                            Next
                        Next
                        book.Save(FileSet.FileName)
                    Case 2
                        'txt文档导出
                        Me.C1FlexGrid1.SaveGrid(FileSet.FileName, C1.Win.C1FlexGrid.FileFormatEnum.TextTab, C1.Win.C1FlexGrid.FileFlags.IncludeFixedCells, System.Text.Encoding.Unicode)
                End Select
                MsgBox("导出" & Chr(34) & FileSet.FileName & Chr(34) & "成功！", MsgBoxStyle.Information)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 导入_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 导入.Click
        Dim ImportFrm As Frm导入
        Dim i As Int16
        Dim Index As Integer
        Dim j, k As Int16
        Try
            ' Import matches sheet rows to grid rows by 职员代码, so it refuses to start when that
            ' column is missing.
            If C1FlexGrid1.Cols.IndexOf("职员代码") = -1 Then
                MsgBox("导入数据需要参照""职员代码""字段,系统找不到该字段！", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            ImportFrm = New Frm导入
            ImportFrm.覆盖导入.Checked = True
            ImportFrm.追加导入.Enabled = False
            For i = 1 To C1FlexGrid1.Cols.Count - 1
                ' The mapping dialog lists every editable column plus 职员代码. Only overwrite import
                ' is allowed.
                If C1FlexGrid1.Cols(i).AllowEditing Or C1FlexGrid1.Cols(i).Name = "职员代码" Then
                    ImportFrm.C1FlexGrid1.Rows.Count += 1
                    ImportFrm.C1FlexGrid1.Rows(ImportFrm.C1FlexGrid1.Rows.Count - 1).Item("表格列名") = C1FlexGrid1.Cols(i).Name
                End If
            Next
            If ImportFrm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                FrmMdi.ProgressBar1.Visible = True
                ' FindRow locates the mapping row for 职员代码. Its 工作表列名 names the sheet column that
                ' holds the employee code, and the import stops when it is unset.
                If IsNothing(ImportFrm.C1FlexGrid1.Rows(ImportFrm.C1FlexGrid1.FindRow("职员代码", 1, 0, True, True, True)).Item("工作表列名")) Then
                    MsgBox("导入数据必须设置""职员代码""参照字段！", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
                If ImportFrm.全部.Checked Then
                    ImportFrm.起始行.Value = 1
                    ImportFrm.终止行.Value = ImportFrm.Flex.Rows.Count - 1
                End If
                ' With 全部 ticked, the range becomes rows 1 through the last sheet row. Progress is
                ' computed only when the range spans more than one row, which avoids dividing by
                ' zero. For example, rows 5 to 15 at j = 10 give 50.
                For j = ImportFrm.起始行.Value To ImportFrm.终止行.Value
                    If ImportFrm.终止行.Value > ImportFrm.起始行.Value Then
                        FrmMdi.ProgressBar1.Value = 100 * (j - ImportFrm.起始行.Value) / (ImportFrm.终止行.Value - ImportFrm.起始行.Value)
                    End If
                    '找到对应职员的在表格中的行索引号
                    Index = C1FlexGrid1.FindRow(ImportFrm.Flex.Rows(j).Item(ImportFrm.C1FlexGrid1.Rows.Item(ImportFrm.C1FlexGrid1.FindRow("职员代码", 1, 0, True, True, True)).Item("工作表列名")), 1, C1FlexGrid1.Cols.IndexOf("职员代码"), True, True, True)
                    ' Copies every mapped column except 职员代码 itself into the matched grid row.
                    For k = 1 To ImportFrm.C1FlexGrid1.Rows.Count - 1
                        If Not IsNothing(ImportFrm.C1FlexGrid1.Rows(k)("工作表列名")) And ImportFrm.C1FlexGrid1.Rows(k)("表格列名") <> "职员代码" And Index <> -1 Then
                            C1FlexGrid1.Rows(Index).Item(ImportFrm.C1FlexGrid1.Rows(k)("表格列名")) = ImportFrm.Flex.Rows(j).Item(ImportFrm.C1FlexGrid1.Rows(k).Item("工作表列名"))
                        End If
                    Next
                Next
                FrmMdi.ProgressBar1.Visible = False
                MsgBox("导入成功！", MsgBoxStyle.Information)
                HasChange = True
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Runs the same per-row script as AfterEdit over every data row, writing back all beige
    ''' columns. The script control is shared, so each row's assignments overwrite the previous
    ''' row's variables before Formula runs again.
    ''' </summary>
    Private Sub Cal()
        Dim StrTmp As String
        Dim i As Int16
        Dim j As Int16
        Dim ColValue As Object
        Try
            FrmMdi.ProgressBar1.Visible = True
            For i = 1 To C1FlexGrid1.Rows.Count - 1
                ' The divisor excludes the header row. For example, with 11 grid rows, i = 5 gives
                ' 50.
                FrmMdi.ProgressBar1.Value = (100 * i) / (C1FlexGrid1.Rows.Count - 1)
                StrTmp = ""
                For j = 0 To C1FlexGrid1.Cols.Count - 1
                    Select Case CBool(True)
                        Case C1FlexGrid1.Cols(j).DataType Is GetType(Double) Or C1FlexGrid1.Cols(j).DataType Is GetType(Int32)
                            If IsDBNull(C1FlexGrid1.GetData(i, j)) Then
                                StrTmp &= "[" & C1FlexGrid1.Cols(j).Caption & "]=0" & vbLf
                            Else
                                StrTmp &= "[" & C1FlexGrid1.Cols(j).Caption & "]=" & C1FlexGrid1.GetData(i, j).ToString & vbLf
                            End If
                        Case C1FlexGrid1.Cols(j).DataType Is GetType(String)
                            If Not IsDBNull(C1FlexGrid1.GetData(i, j)) Then
                                StrTmp &= "[" & C1FlexGrid1.Cols(j).Caption & "]=" & ScriptString(C1FlexGrid1.GetData(i, j).ToString) & vbLf
                            End If
                        Case C1FlexGrid1.Cols(j).DataType Is GetType(Boolean)
                            If Not IsDBNull(C1FlexGrid1.GetData(i, j)) Then
                                StrTmp &= "[" & C1FlexGrid1.Cols(j).Caption & "]=" & C1FlexGrid1.GetData(i, j).ToString & vbLf
                            End If
                        Case C1FlexGrid1.Cols(j).DataType Is GetType(Date)
                            If Not IsDBNull(C1FlexGrid1.GetData(i, j)) Then
                                ' Dates are passed as # literals using the value's ToString text.
                                StrTmp &= "[" & C1FlexGrid1.Cols(j).Caption & "]=#" & C1FlexGrid1.GetData(i, j).ToString & "#" & vbLf
                            End If

                    End Select
                Next
                StrTmp += Formula
                AxScriptControl1.AddCode(StrTmp)
                For j = 0 To C1FlexGrid1.Cols.Count - 1
                    If C1FlexGrid1.Cols(j).StyleDisplay.BackColor = Color.Beige Then
                        ColValue = AxScriptControl1.Eval("[" & C1FlexGrid1.Cols(j).Caption & "]")
                        Select Case CBool(True)
                            Case C1FlexGrid1.Cols(j).DataType Is GetType(Double) Or C1FlexGrid1.Cols(j).DataType Is GetType(Int32)
                                If ColValue <> "0" Then
                                    C1FlexGrid1(i, j) = ColValue
                                End If
                            Case Else
                                C1FlexGrid1(i, j) = ColValue
                        End Select
                    End If
                Next
            Next
            FrmMdi.ProgressBar1.Visible = False
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Quotes a value as a script string literal. Embedded quotes are doubled. CR and LF are split
    ''' out as concatenated vbCr/vbLf, because a raw line feed would break the
    ''' one-assignment-per-line script. For example, a"b becomes "a""b".
    ''' </summary>
    Private Function ScriptString(ByVal Value As String) As String
        Return """" & Value.Replace("""", """""").Replace(vbCr, """ & vbCr & """).Replace(vbLf, """ & vbLf & """) & """"
    End Function
    Private Sub 计算_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 计算.Click
        Try
            Cal()
            MsgBox("重新计算完毕！", MsgBoxStyle.Information)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Sums each employee's 计件工资合计 within the period and writes the sum into the salary column
    ''' named in the dialog's combo box. Cal then runs over all rows and HasChange is set, even when
    ''' no column was chosen.
    ''' </summary>
    Private Sub 导入计件工资合计_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 导入计件工资合计.Click
        Dim 导入计件工资合计Frm As Frm导入计件工资合计
        Dim i As Int16
        Try
            导入计件工资合计Frm = New Frm导入计件工资合计
            If 导入计件工资合计Frm.ShowDialog = Windows.Forms.DialogResult.OK Then

                If Not 导入计件工资合计Frm.ComboBox1.Text = "" Then
                    ' The join links the two tables on 人事档案ID and groups the sums by 工资表.ID. Sums
                    ' whose ID is not in MyTable find no match below and are ignored.
                    cmd = New OleDbCommand("SELECT Sum(计件工资.计件工资合计) AS 计件工资合计,工资表.ID FROM 工资表 INNER JOIN 计件工资 ON 工资表.人事档案ID=计件工资.人事档案ID WHERE (计件工资.计件日期>=#" & Format(CType(FrmMdi.当前期间.Text, Date), "yyyy-MM-dd") & "# AND 计件工资.计件日期<=#" & DateSerial(CType(FrmMdi.当前期间.Text, Date).Year, CType(FrmMdi.当前期间.Text, Date).Month + 1, 0) & "#)  GROUP BY 工资表.ID", FrmLogin.SystemCon)
                    Myreader = cmd.ExecuteReader
                    Do While Myreader.Read
                        For i = 0 To MyTable.Rows.Count - 1
                            If MyTable.Rows(i)("ID") = Myreader("ID") Then
                                MyTable.Rows(i).Item(导入计件工资合计Frm.ComboBox1.Text) = Myreader("计件工资合计")
                            End If
                        Next
                    Loop
                    Myreader.Close()
                End If

                Cal()
                HasChange = True
            End If
        Catch ex As Exception
            If Myreader IsNot Nothing AndAlso Not Myreader.IsClosed Then Myreader.Close()
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 计算器_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 计算器.Click
        Dim I As Integer
        Try
            ' Starts the calculator without waiting for it. The returned value is not used.
            I = Shell("CALC.EXE", AppWinStyle.NormalFocus, False)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    Private Sub C1FlexGrid1_ChangeEdit(ByVal sender As Object, ByVal e As System.EventArgs) Handles C1FlexGrid1.ChangeEdit
        ' Marks the form as changed as soon as an edit begins, which is before AfterEdit runs.
        HasChange = True
    End Sub

    Private Sub C1FlexGrid1_EnterCell(ByVal sender As Object, ByVal e As System.EventArgs) Handles C1FlexGrid1.EnterCell
        ' Passes the grid's window handle to FrmMdi.ChangeControlIme each time a cell is entered.
        FrmMdi.ChangeControlIme(sender.Handle)
    End Sub
End Class
