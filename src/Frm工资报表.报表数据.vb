' Builds the in-memory table behind each salary report and binds it to the grid. AddFlex chooses a
' branch from the form's Text, shows that report's toolbar items, and builds the DataTable columns
' from configuration tables. It then runs a join of 工资表 and 人事档案 over the month or months picked
' on the form, fills one DataRow per reader row, and sets Dv1.Table. SetDataSource shows the
' result. All branches reuse the form fields cmd, Myreader, MyTable, cols, MyCol and Dv1. Each
' reader is closed before the next command runs on FrmLogin.SystemCon.
Imports System.Data.OleDb

Partial Public Class Frm工资报表
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Most branches end at the common SetDataSource call after the Select. 工资汇总表 calls it itself
    ''' and leaves early, and so does 工资配款表 when no item is set. Any exception, including one from
    ''' 汇总列名, is shown in a message box instead of being raised.
    ''' </summary>
    Private Sub AddFlex()
        Try
            ' A Text that matches no Case builds nothing and still reaches SetDataSource with the
            ' Dv1 that is already there.
            Select Case Text
                Case "工资条"
                    设置.Visible = True
                    排序.Visible = True
                    列属性.Visible = True
                    邮件.Visible = True
                    ' AddTable filters on the start month only, so the end-month box stays hidden
                    ' for this report.
                    AddTable()
                Case "工资发放表"
                    Dim row As DataRow
                    排序.Visible = True
                    列属性.Visible = True
                    操作.Visible = True
                    按部门汇总.Visible = True
                    按部门分页打印.Visible = True
                    工资报表_终止月份.Visible = True
                    LblTo.Visible = True
                    ' If 工资设置 has several rows, the last one read sets the check boxes. If it has
                    ' none, they keep their current state.
                    cmd = New OleDbCommand("SELECT 按部门汇总,按部门分页打印 FROM 工资设置", FrmLogin.SystemCon)
                    Myreader = cmd.ExecuteReader
                    While Myreader.Read
                        按部门汇总.Checked = Myreader.Item("按部门汇总")
                        按部门分页打印.Checked = Myreader.Item("按部门分页打印")
                    End While
                    Myreader.Close()
                    Dv1 = New DataView
                    ' Each payroll item becomes a typed column, in 排序 order. A 数据类型 with no Case
                    ' below gets neither a column nor a SELECT field, so the table and the query
                    ' stay in step.
                    cmd = New OleDbCommand("SELECT 列名,数据类型 FROM 工资项目 ORDER BY 排序 ASC", FrmLogin.SystemCon)
                    MyTable = New DataTable
                    MyTable.TableName = "工资录入"
                    cols = MyTable.Columns
                    MyCol = cols.Add("ID", GetType(Integer))
                    ' fields collects qualified names, each with a trailing comma, such as
                    ' "人事档案.A,工资表.B,". It is the SELECT list and, once stripped, the list of
                    ' reader columns to copy.
                    Dim fields As String = ""
                    Myreader = cmd.ExecuteReader
                    While Myreader.Read
                        Select Case Myreader.Item("数据类型")
                            Case "人事项目"
                                MyCol = cols.Add(Myreader.Item("列名"), GetType(String))
                                fields = fields + ("人事档案." + Myreader.Item("列名") + ",")
                            Case "文本"
                                MyCol = cols.Add(Myreader.Item("列名"), GetType(String))
                                fields = fields + ("工资表." + Myreader.Item("列名") + ",")
                            Case "整数"
                                MyCol = cols.Add(Myreader.Item("列名"), GetType(Integer))
                                fields = fields + ("工资表." + Myreader.Item("列名") + ",")
                            Case "实数"
                                MyCol = cols.Add(Myreader.Item("列名"), GetType(Double))
                                fields = fields + ("工资表." + Myreader.Item("列名") + ",")
                            Case "日期"
                                MyCol = cols.Add(Myreader.Item("列名"), GetType(Date))
                                fields = fields + ("工资表." + Myreader.Item("列名") + ",")
                            Case "是/否"
                                MyCol = cols.Add(Myreader.Item("列名"), GetType(Boolean))
                                fields = fields + ("工资表." + Myreader.Item("列名") + ",")
                        End Select
                    End While
                    Myreader.Close()
                    ' The Replace always reads 月份 from the salary row, even when it is set up as a
                    ' 人事项目. The final 工资表.ID takes up the trailing comma of fields. OleDb
                    ' parameters are positional, so the start month must be added before the end
                    ' month.
                    cmd = New OleDbCommand("SELECT " & fields.Replace("人事档案.月份", "工资表.月份") & "工资表.ID FROM 工资表 INNER JOIN 人事档案 ON 工资表.人事档案ID=人事档案.ID WHERE 工资表.月份>=?" & _
                                           " AND 工资表.月份<=? AND 人事档案.不参与工资核算=FALSE", FrmLogin.SystemCon)
                    ' Months are compared as numbers made by 月份参数值, so the range holds if the
                    ' stored 月份 values use the same encoding.
                    cmd.Parameters.AddWithValue("?", 月份参数值(工资报表_起始月份.Text))
                    cmd.Parameters.AddWithValue("?", 月份参数值(工资报表_终止月份.Text))
                    Myreader = cmd.ExecuteReader
                    While Myreader.Read
                        row = MyTable.NewRow
                        row.Item("ID") = Myreader.Item("ID")
                        ' Removing the trailing comma and both table prefixes turns
                        ' "人事档案.A,工资表.B," into the bare names A and B. These match both the
                        ' DataTable columns and the reader columns.
                        For Each item As String In fields.TrimEnd(",").Replace("工资表.", "").Replace("人事档案.", "").Split(",")
                            Select Case item
                                Case "月份"
                                    ' The stored number is turned back into display text. For
                                    ' example, 5.12 becomes "5.12", then "5年12", then "5年12月".
                                    row.Item("月份") = Myreader.Item("月份").ToString.Replace(".", "年") & "月"
                                Case Else
                                    row.Item(item) = Myreader.Item(item)
                            End Select
                        Next
                        MyTable.Rows.Add(row)
                    End While
                    Myreader.Close()
                    ' AcceptChanges marks the loaded rows as unchanged, so only later edits in the
                    ' grid count as pending changes.
                    MyTable.AcceptChanges()
                    Dv1.Table = MyTable
                Case "工资汇总表"
                    Dim row As DataRow
                    工资报表_终止月份.Visible = True
                    LblTo.Visible = True
                    人均.Visible = True
                    列属性.Visible = True
                    Dv1 = New DataView
                    Lbl关键字.Visible = True
                    汇总关键字.Visible = True
                    设置.Visible = False
                    ' The handler is detached while the saved key is written into 汇总关键字. This
                    ' stops the Text assignment from firing 汇总关键字_TextChanged in the middle of the
                    ' build. It is attached again once the table is bound.
                    RemoveHandler 汇总关键字.TextChanged, AddressOf 汇总关键字_TextChanged
                    cmd = New OleDbCommand("SELECT 汇总关键字 FROM 工资设置", FrmLogin.SystemCon)
                    汇总关键字.Text = cmd.ExecuteScalar
                    ' Only numeric items marked 显示 for 工资汇总表 are summed, in 排序 order.
                    cmd = New OleDbCommand("SELECT 列名,数据类型 FROM 列属性 WHERE 所属窗体='工资汇总表'AND (数据类型='整数' OR 数据类型='实数') AND 显示=TRUE ORDER BY 排序 ASC", FrmLogin.SystemCon)
                    MyTable = New DataTable
                    MyTable.TableName = "工资汇总表"
                    cols = MyTable.Columns
                    ' The four fixed columns come first, and configured items follow them.
                    MyCol = cols.Add("汇总关键字", GetType(String))
                    MyCol = cols.Add("人数", GetType(Integer))
                    MyCol = cols.Add("合计", GetType(Double))
                    MyCol = cols.Add("人均", GetType(Double))
                    Dim fields As String = ""
                    Dim sum As String = ""
                    Myreader = cmd.ExecuteReader
                    While Myreader.Read
                        ' Configured names that match a fixed column are skipped, because adding a
                        ' duplicate name to the DataTable would throw.
                        If Myreader.Item("列名") <> "汇总关键字" And Myreader.Item("列名") <> "人数" And Myreader.Item("列名") <> "合计" And Myreader.Item("列名") <> "人均" Then
                            MyCol = cols.Add(Myreader.Item("列名"), GetType(Double))
                            ' Each item is summed per group and aliased back to its own name, so
                            ' Myreader.Item(name) finds it.
                            fields = fields + ("Sum(工资表." + Myreader.Item("列名") + ") AS " + Myreader.Item("列名") + ",")
                            sum = sum + (Myreader.Item("列名") + ",")
                        End If
                    End While
                    Myreader.Close()
                    ' The key chosen by the user becomes a bracketed 人事档案 column name, and that
                    ' name is both grouped and counted.
                    Dim keyColumn As String = 汇总列名(汇总关键字.Text)
                    ' Count counts joined salary rows per key. Over a range of several months, one
                    ' person is counted once per month, which is why 人数 is hidden when the months
                    ' differ.
                    cmd = New OleDbCommand("SELECT " & fields & "人事档案." & keyColumn & " AS 汇总关键字,Count(人事档案." & keyColumn & ") AS 人数 FROM 工资表 INNER JOIN 人事档案 ON 工资表.人事档案ID=人事档案.ID WHERE (工资表.月份>=?" & _
                                           " AND 工资表.月份<=?) AND 人事档案.不参与工资核算=FALSE GROUP BY 人事档案." & keyColumn, FrmLogin.SystemCon)
                    cmd.Parameters.AddWithValue("?", 月份参数值(工资报表_起始月份.Text))
                    cmd.Parameters.AddWithValue("?", 月份参数值(工资报表_终止月份.Text))
                    Myreader = cmd.ExecuteReader
                    While Myreader.Read
                        row = MyTable.NewRow
                        ' Date-valued keys are shown as short date strings. Other keys are copied
                        ' as they are.
                        If IsDate(Myreader.Item("汇总关键字")) Then
                            row.Item("汇总关键字") = CDate(Myreader.Item("汇总关键字")).ToShortDateString
                        Else
                            row.Item("汇总关键字") = Myreader.Item("汇总关键字")
                        End If
                        row.Item("人数") = Myreader.Item("人数")
                        ' 合计 adds up every summed item of the row and skips nulls. With items 100,
                        ' null and 50 and 人数 3, 合计 is 150 and 人均 is 150/3 = 50.
                        row.Item("合计") = 0
                        For Each item As String In sum.TrimEnd(",").Split(",")
                            row.Item(item) = Myreader.Item(item)
                            If Not IsDBNull(row.Item(item)) Then
                                row.Item("合计") += row.Item(item)
                            End If
                        Next
                        row.Item("人均") = row.Item("合计") / row.Item("人数")
                        MyTable.Rows.Add(row)
                    End While
                    Myreader.Close()
                    Dv1.Table = MyTable
                    AddHandler 汇总关键字.TextChanged, AddressOf 汇总关键字_TextChanged
                    ' Binding happens here so the grid columns exist before they are hidden. Exit
                    ' Sub then skips the shared SetDataSource call.
                    SetDataSource()
                    If 工资报表_起始月份.Text <> 工资报表_终止月份.Text Then
                        C1FlexGrid1.Cols("人数").Visible = False
                    End If
                    If 人均.Checked = False Then
                        C1FlexGrid1.Cols("合计").Visible = False
                        C1FlexGrid1.Cols("人均").Visible = False
                    End If
                    Exit Sub
                ' One row per month, with each numeric item set up for 工资统计表 summed over everyone
                ' in payroll that month.
                Case "工资统计表"
                    Dim row As DataRow
                    Dv1 = New DataView
                    月份.Visible = True
                    项目.Visible = True
                    工资报表_终止月份.Visible = True
                    LblTo.Visible = True
                    cmd = New OleDbCommand("SELECT 列名,数据类型 FROM 列属性 WHERE 所属窗体='工资统计表' AND (数据类型='整数' OR 数据类型='实数') ORDER BY 排序 ASC", FrmLogin.SystemCon)
                    MyTable = New DataTable
                    MyTable.TableName = Text
                    cols = MyTable.Columns
                    MyCol = cols.Add("月份", GetType(String))
                    Dim fields As String = ""
                    Dim sum As String = ""
                    Myreader = cmd.ExecuteReader
                    While Myreader.Read
                        If Myreader.Item("列名") <> "月份" Then
                            MyCol = cols.Add(Myreader.Item("列名"), GetType(Double))
                            fields = fields + ("Sum(工资表." + Myreader.Item("列名") + ") AS " + Myreader.Item("列名") + ",")
                            sum = sum + (Myreader.Item("列名") + ",")
                        End If
                    End While
                    Myreader.Close()
                    cmd = New OleDbCommand("SELECT " & fields & "工资表.月份 FROM 工资表 INNER JOIN 人事档案 ON 工资表.人事档案ID=人事档案.ID WHERE (工资表.月份>=?" & _
                                           " AND 工资表.月份<=?) AND 人事档案.不参与工资核算=FALSE GROUP BY 工资表.月份", FrmLogin.SystemCon)
                    cmd.Parameters.AddWithValue("?", 月份参数值(工资报表_起始月份.Text))
                    cmd.Parameters.AddWithValue("?", 月份参数值(工资报表_终止月份.Text))
                    Myreader = cmd.ExecuteReader
                    While Myreader.Read
                        row = MyTable.NewRow
                        ' The grouped 月份 number is given the same 年/月 text form used by the other
                        ' branches.
                        row.Item("月份") = Myreader.Item("月份").ToString.Replace(".", "年") & "月"
                        For Each item As String In sum.TrimEnd(",").Split(",")
                            row.Item(item) = Myreader.Item(item)
                        Next
                        MyTable.Rows.Add(row)
                    End While
                    Myreader.Close()
                    Dv1.Table = MyTable
                ' Splits each department's total for one salary item into counts of each cash
                ' denomination, plus a remainder.
                Case "工资配款表"
                    Dim row As DataRow
                    设置.Visible = True
                    Dv1 = New DataView
                    Dim strYGZE As String
                    cmd = New OleDbCommand("SELECT 对应工资项目 FROM 现金面额", FrmLogin.SystemCon)
                    ' ExecuteScalar returns Nothing when 现金面额 has no rows. The item name plus "总额"
                    ' becomes the alias and the column name of the department total.
                    If IsNothing(cmd.ExecuteScalar) = False Then
                        strYGZE = cmd.ExecuteScalar + "总额"
                        ' dblMZ is indexed by DataTable column ordinal. Ordinals 0 to 2 are 部门,
                        ' the total and 人数, so face values start at index 3. The array holds
                        ' indexes 0 to 100.
                        Dim dblMZ(100) As Double        '存储金额面值
                        MyTable = New DataTable
                        MyTable.TableName = "工资报表"
                        cols = MyTable.Columns
                        MyCol = cols.Add("部门", GetType(String))
                        MyCol = cols.Add(strYGZE, GetType(Double))
                        MyCol = cols.Add("人数", GetType(Integer))
                        cmd = New OleDbCommand("SELECT 名称,面值 FROM 现金面额", FrmLogin.SystemCon)
                        Myreader = cmd.ExecuteReader
                        While Myreader.Read
                            MyCol = cols.Add(Myreader.Item("名称"), GetType(Integer))
                            ' Right after Add, Count - 1 is the ordinal of the new column, so each
                            ' face value lines up with its column.
                            dblMZ(MyTable.Columns.Count - 1) = Myreader.Item("面值")
                        End While
                        Myreader.Close()
                        ' 余额 is added last, so it is always the final ordinal reached by the
                        ' allocation loop.
                        MyCol = cols.Add("余额", GetType(Double))
                        ' Removing "总额" from the alias gives back the salary item to sum. Only the
                        ' start month is used.
                        cmd = New OleDbCommand("SELECT Sum(工资表." & strYGZE.Replace("总额", "") & ") AS " & strYGZE & ",人事档案.部门,Count(人事档案.部门) AS 人数 " & _
                                               "FROM 工资表 INNER JOIN 人事档案 ON 工资表.人事档案ID=人事档案.ID WHERE 工资表.月份=?" & _
                                               " AND 人事档案.不参与工资核算=FALSE GROUP BY 人事档案.部门", FrmLogin.SystemCon)
                        cmd.Parameters.AddWithValue("?", 月份参数值(工资报表_起始月份.Text))
                        Myreader = cmd.ExecuteReader
                        While Myreader.Read
                            row = MyTable.NewRow
                            row.Item("部门") = Myreader.Item("部门")
                            row.Item("人数") = Myreader.Item("人数")
                            row.Item(strYGZE) = Myreader.Item(strYGZE)
                            Dim sum As Double
                            Dim i As Int16
                            ' Denominations are filled greedily in column order. For each column
                            ' i, the value of columns 3 to i already filled is summed; column i
                            ' itself is still null, so it adds nothing. Column i then gets the
                            ' floor of what is left divided by its face value. With 1870 and faces
                            ' 100, 50 and 10, the counts are 18, 1 and 2, and 余额 is 0.
                            For i = 3 To MyTable.Columns.Count - 1
                                sum = 0
                                For j As Int16 = 3 To i
                                    If Not IsDBNull(row.Item(j)) Then
                                        sum += row.Item(j) * dblMZ(j)
                                    End If
                                Next
                                ' A null department total leaves every count and 余额 null.
                                If Not IsDBNull(row.Item(strYGZE)) Then
                                    If i = MyTable.Columns.Count - 1 Then
                                        row.Item("余额") = row.Item(strYGZE) - sum
                                    Else
                                        row.Item(i) = Int((row.Item(strYGZE) - sum) / dblMZ(i))
                                    End If
                                End If
                            Next
                            MyTable.Rows.Add(row)
                        End While
                        Myreader.Close()
                        Dv1.Table = MyTable
                    Else
                        ' With no 对应工资项目 set, the settings action opens and nothing is bound.
                        MsgBox("工资配款表必须先设置对应工资项目！", MsgBoxStyle.Information)
                        设置.PerformClick()
                        Exit Sub
                    End If
                Case "银行代发表"
                    设置.Visible = True
                    生成.Visible = True
                    排序.Visible = True
                    AddTable()
                ' One row per salary record in the month range, with the employee's code, name and
                ' department, sorted by department in descending order.
                Case "职员台账"
                    Dim row As DataRow
                    列属性.Visible = True
                    操作.Visible = True
                    工资报表_终止月份.Visible = True
                    LblTo.Visible = True
                    最前.Visible = True
                    最后.Visible = True
                    上一.Visible = True
                    下一.Visible = True
                    Dv1 = New DataView
                    cmd = New OleDbCommand("SELECT 列名,数据类型 FROM 工资项目 ORDER BY 排序 ASC", FrmLogin.SystemCon)
                    MyTable = New DataTable
                    MyTable.TableName = "工资录入"
                    cols = MyTable.Columns
                    MyCol = cols.Add("ID", GetType(Integer))
                    MyCol = cols.Add("职员代码", GetType(String))
                    MyCol = cols.Add("职员姓名", GetType(String))
                    MyCol = cols.Add("部门", GetType(String))
                    MyCol = cols.Add("月份", GetType(String))
                    ' 月份 is always the first field. Only 工资表 types are mapped here, so items of
                    ' type 人事项目 are left out of this report.
                    Dim fields As String = "工资表.月份,"
                    Myreader = cmd.ExecuteReader
                    While Myreader.Read
                        Select Case Myreader.Item("数据类型")
                            Case "文本"
                                MyCol = cols.Add(Myreader.Item("列名"), GetType(String))
                                fields = fields + ("工资表." + Myreader.Item("列名") + ",")
                            Case "整数"
                                MyCol = cols.Add(Myreader.Item("列名"), GetType(Integer))
                                fields = fields + ("工资表." + Myreader.Item("列名") + ",")
                            Case "实数"
                                MyCol = cols.Add(Myreader.Item("列名"), GetType(Double))
                                fields = fields + ("工资表." + Myreader.Item("列名") + ",")
                            Case "日期"
                                MyCol = cols.Add(Myreader.Item("列名"), GetType(Date))
                                fields = fields + ("工资表." + Myreader.Item("列名") + ",")
                            Case "是/否"
                                MyCol = cols.Add(Myreader.Item("列名"), GetType(Boolean))
                                fields = fields + ("工资表." + Myreader.Item("列名") + ",")
                        End Select
                    End While
                    Myreader.Close()
                    ' The 人事档案 columns are added after fields, so they take up its trailing comma.
                    ' Their bare names are what the reader lookups below use.
                    cmd = New OleDbCommand("SELECT " & fields & "工资表.ID,人事档案.职员代码,人事档案.职员姓名,人事档案.部门 FROM 工资表 INNER JOIN 人事档案 ON 工资表.人事档案ID=人事档案.ID WHERE 工资表.月份>=?" & _
                                           " AND 工资表.月份<=?" & _
                                           " AND 人事档案.不参与工资核算=FALSE ORDER BY 人事档案.部门 DESC", FrmLogin.SystemCon)
                    cmd.Parameters.AddWithValue("?", 月份参数值(工资报表_起始月份.Text))
                    cmd.Parameters.AddWithValue("?", 月份参数值(工资报表_终止月份.Text))
                    Myreader = cmd.ExecuteReader
                    While Myreader.Read
                        row = MyTable.NewRow
                        row.Item("ID") = Myreader.Item("ID")
                        row.Item("职员代码") = Myreader.Item("职员代码")
                        row.Item("职员姓名") = Myreader.Item("职员姓名")
                        row.Item("部门") = Myreader.Item("部门")
                        ' All fields are from 工资表, so only that prefix needs removing to get the
                        ' reader column names.
                        For Each item As String In fields.TrimEnd(",").Replace("工资表.", "").Split(",")
                            Select Case item
                                Case "月份"
                                    row.Item("月份") = Myreader.Item("月份").ToString.Replace(".", "年") & "月"
                                Case Else
                                    row.Item(item) = Myreader.Item(item)
                            End Select
                        Next
                        MyTable.Rows.Add(row)
                    End While
                    Myreader.Close()
                    MyTable.AcceptChanges()
                    Dv1.Table = MyTable
                ' Builds the same rows as 职员台账, without the department ordering.
                Case "职员台账汇总表"
                    Dim row As DataRow
                    排序.Visible = True
                    列属性.Visible = True
                    操作.Visible = True
                    工资报表_终止月份.Visible = True
                    LblTo.Visible = True
                    Dv1 = New DataView
                    cmd = New OleDbCommand("SELECT 列名,数据类型 FROM 工资项目 ORDER BY 排序 ASC", FrmLogin.SystemCon)
                    MyTable = New DataTable
                    MyTable.TableName = "工资录入"
                    cols = MyTable.Columns
                    MyCol = cols.Add("ID", GetType(Integer))
                    MyCol = cols.Add("职员代码", GetType(String))
                    MyCol = cols.Add("职员姓名", GetType(String))
                    MyCol = cols.Add("部门", GetType(String))
                    MyCol = cols.Add("月份", GetType(String))
                    Dim fields As String = "工资表.月份,"
                    Myreader = cmd.ExecuteReader
                    While Myreader.Read
                        Select Case Myreader.Item("数据类型")
                            Case "文本"
                                MyCol = cols.Add(Myreader.Item("列名"), GetType(String))
                                fields = fields + ("工资表." + Myreader.Item("列名") + ",")
                            Case "整数"
                                MyCol = cols.Add(Myreader.Item("列名"), GetType(Integer))
                                fields = fields + ("工资表." + Myreader.Item("列名") + ",")
                            Case "实数"
                                MyCol = cols.Add(Myreader.Item("列名"), GetType(Double))
                                fields = fields + ("工资表." + Myreader.Item("列名") + ",")
                            Case "日期"
                                MyCol = cols.Add(Myreader.Item("列名"), GetType(Date))
                                fields = fields + ("工资表." + Myreader.Item("列名") + ",")
                            Case "是/否"
                                MyCol = cols.Add(Myreader.Item("列名"), GetType(Boolean))
                                fields = fields + ("工资表." + Myreader.Item("列名") + ",")
                        End Select
                    End While
                    Myreader.Close()
                    cmd = New OleDbCommand("SELECT " & fields & "工资表.ID,人事档案.职员代码,人事档案.职员姓名,人事档案.部门 FROM 工资表 INNER JOIN 人事档案 ON 工资表.人事档案ID=人事档案.ID WHERE 工资表.月份>=?" & _
                                           " AND 工资表.月份<=?" & _
                                           " AND 人事档案.不参与工资核算=FALSE", FrmLogin.SystemCon)
                    cmd.Parameters.AddWithValue("?", 月份参数值(工资报表_起始月份.Text))
                    cmd.Parameters.AddWithValue("?", 月份参数值(工资报表_终止月份.Text))
                    Myreader = cmd.ExecuteReader
                    While Myreader.Read
                        row = MyTable.NewRow
                        row.Item("ID") = Myreader.Item("ID")
                        row.Item("职员代码") = Myreader.Item("职员代码")
                        row.Item("职员姓名") = Myreader.Item("职员姓名")
                        row.Item("部门") = Myreader.Item("部门")
                        For Each item As String In fields.TrimEnd(",").Replace("工资表.", "").Split(",")
                            Select Case item
                                Case "月份"
                                    row.Item("月份") = Myreader.Item("月份").ToString.Replace(".", "年") & "月"
                                Case Else
                                    row.Item(item) = Myreader.Item(item)
                            End Select
                        Next
                        MyTable.Rows.Add(row)
                    End While
                    Myreader.Close()
                    MyTable.AcceptChanges()
                    Dv1.Table = MyTable
            End Select
            SetDataSource()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Turns display text such as "5年12月" into "5.12" and then into the number 5.12. It parses with
    ''' the invariant culture so the dot is read as the decimal separator whatever the system
    ''' locale. Text that does not parse throws, and AddFlex shows the error.
    ''' </summary>
    Private Function 月份参数值(ByVal text As String) As Double
        Return Double.Parse(text.Replace("年", ".").Replace("月", ""), Globalization.CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' Wraps the name in brackets so it can be used as an Access column identifier. A name that
    ''' contains [ or ] is rejected, so it cannot close the identifier early and add SQL to the
    ''' query.
    ''' </summary>
    Private Function 汇总列名(ByVal name As String) As String
        If name.IndexOf("[") >= 0 OrElse name.IndexOf("]") >= 0 Then
            Throw New ArgumentException("汇总关键字无效：" & name)
        End If
        Return "[" & name & "]"
    End Function

    ''' <summary>
    ''' 工资条 and 银行代发表: ID plus the 列属性 columns of this report (人事项目 from 人事档案, the others
    ''' from 工资表), one row per employee in payroll for the start month, as the 工资发放表 branch.
    ''' </summary>
    Private Sub AddTable()
        Dim row As DataRow
        Dim fields As String = ""
        Dv1 = New DataView
        MyTable = New DataTable
        ' The table is named after the report, which is also the 所属窗体 value used to pick its
        ' columns.
        MyTable.TableName = Text
        cols = MyTable.Columns
        MyCol = cols.Add("ID", GetType(Integer))
        ' The report's own 列属性 rows set the columns and their order, with 所属窗体 passed as a
        ' parameter.
        cmd = New OleDbCommand("SELECT 列名,数据类型 FROM 列属性 WHERE 所属窗体=? ORDER BY 排序 ASC", FrmLogin.SystemCon)
        cmd.Parameters.AddWithValue("所属窗体", Text)
        Myreader = cmd.ExecuteReader
        While Myreader.Read
            Select Case Myreader.Item("数据类型")
                Case "人事项目", "文本" : MyCol = cols.Add(Myreader.Item("列名"), GetType(String))
                Case "整数" : MyCol = cols.Add(Myreader.Item("列名"), GetType(Integer))
                Case "实数" : MyCol = cols.Add(Myreader.Item("列名"), GetType(Double))
                Case "日期" : MyCol = cols.Add(Myreader.Item("列名"), GetType(Date))
                Case "是/否" : MyCol = cols.Add(Myreader.Item("列名"), GetType(Boolean))
                ' Unknown types skip the fields append as well, so every DataTable column except
                ' ID has a matching SELECT field.
                Case Else : Continue While
            End Select
            ' The month is always the salary row's, as in the 工资发放表 query.
            fields = fields + If(Myreader.Item("数据类型") = "人事项目" And Myreader.Item("列名") <> "月份", "人事档案.", "工资表.") + Myreader.Item("列名") + ","
        End While
        Myreader.Close()
        ' The trailing 工资表.ID takes up the comma and provides the reader's ID column. Only the
        ' start month is matched.
        cmd = New OleDbCommand("SELECT " & fields & "工资表.ID FROM 工资表 INNER JOIN 人事档案 ON 工资表.人事档案ID=人事档案.ID WHERE 工资表.月份=? AND 人事档案.不参与工资核算=FALSE", FrmLogin.SystemCon)
        cmd.Parameters.AddWithValue("?", 月份参数值(工资报表_起始月份.Text))
        Myreader = cmd.ExecuteReader
        While Myreader.Read
            row = MyTable.NewRow
            ' Looping over the DataTable columns instead of fields includes ID. It relies on every
            ' column name also being a reader column name.
            For Each col As DataColumn In cols
                If col.ColumnName = "月份" Then row.Item("月份") = Myreader.Item("月份").ToString.Replace(".", "年") & "月" Else row.Item(col.ColumnName) = Myreader.Item(col.ColumnName)
            Next
            MyTable.Rows.Add(row)
        End While
        Myreader.Close()
        MyTable.AcceptChanges()
        Dv1.Table = MyTable
    End Sub
End Class
