' Builds a report grid whose columns come from metadata rows in 列属性 matching the form's caption,
' then fills it with data from a query chosen by that same caption. The load handler creates the
' typed DataTable, fills it, binds it through the DataView Dv1 to C1FlexGrid1 and applies any
' saved sort from 排序. FieldSet then formats the grid columns in the same metadata order. The
' shared fields Cmd, Myreader, MyTable and Dv1 pass state between the two methods, so FieldSet
' must run only after the grid has a DataSource.
Imports System.Data.OleDb

Partial Public Class Frm人事报表
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    Private Sub FrmRSDAGL_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            MyTable = New DataTable : Dv1 = New DataView
            ' The caption (Text) is the key for column metadata, for the table name and for the
            ' per-report query chosen below, so one form class serves every report.
            Cmd = New OleDbCommand("SELECT 列名,数据类型 FROM 列属性 WHERE 所属窗体=? ORDER BY 排序 ASC", FrmLogin.SystemCon) : Cmd.Parameters.AddWithValue("所属窗体", Text)
            MyTable.TableName = Text
            ' ID is always the first table column, before any metadata column. Every copy loop
            ' below copies each table column, so each query must return an ID field.
            Cols = MyTable.Columns : MyCol = Cols.Add("ID", GetType(Int32))
            Myreader = Cmd.ExecuteReader
            Do While Myreader.Read = True
                ' A 数据类型 value outside these five adds no column. That column is then neither
                ' filled by the copy loops nor queried for 人事档案.
                Select Case Myreader("数据类型")
                    Case "文本" : MyCol = Cols.Add(CType(Myreader("列名"), String), GetType(String))
                    Case "整数" : MyCol = Cols.Add(CType(Myreader("列名"), String), GetType(Int32))
                    Case "实数" : MyCol = Cols.Add(CType(Myreader("列名"), String), GetType(Double))
                    Case "日期" : MyCol = Cols.Add(CType(Myreader("列名"), String), GetType(DateTime))
                    Case "是/否" : MyCol = Cols.Add(CType(Myreader("列名"), String), GetType(Boolean))
                End Select
            Loop : Myreader.Close()

            ' Default layout with the tree panel and side panel collapsed and import hidden. Only
            ' the 人事档案 branch opens them again.
            SplitContainer1.Panel1Collapsed = True : SplitContainer4.Panel1Collapsed = True : 导入.Visible = False
            Select Case Text
                Case "人事档案"
                    导入.Visible = True : 档案表.Visible = True : RemoveHandler C1FlexGrid1.SelChange, AddressOf C1FlexGrid1_SelChange
                    Dim ObjAdapter As New OleDbDataAdapter()
                    SplitContainer4.Panel1Collapsed = False : SplitContainer1.Panel1Collapsed = False
                    TreeView1.Nodes.Clear()
                    TreeView1.Nodes.Add(Nothing, "全部", 3, 3) : DSTree = New DataSet
                    ObjAdapter.SelectCommand = New OleDbCommand("SELECT * FROM 部门", FrmLogin.SystemCon) : ObjAdapter.Fill(DSTree)
                    ' Selecting the root "全部" node makes the tree start on the unfiltered view,
                    ' after AddTree has added the department nodes from DSTree.
                    AddTree("", Nothing) : TreeView1.SelectedNode = TreeView1.Nodes.Item(0)

                    ComboBox1.Items.Clear() : ComboBox1.Items.Add("<全部类别人员>")
                    Cmd = New OleDbCommand("SELECT 项目值 FROM 基础资料 WHERE 选项卡='人员类别' ORDER BY 排序 ASC", FrmLogin.SystemCon)
                    Myreader = Cmd.ExecuteReader
                    Do While Myreader.Read = True
                        ComboBox1.Items.Add(Myreader("项目值"))
                    Loop : Myreader.Close()
                    ' Both statements after Then belong to the single-line If. The combo box
                    ' always holds "<全部类别人员>", so both run. The handler is attached only after
                    ' SelectedIndex is set, so that first selection doesn't trigger it.
                    If ComboBox1.Items.Count > 0 Then ComboBox1.SelectedIndex = 0 : AddHandler ComboBox1.SelectedIndexChanged, AddressOf ComboBox1_SelectedIndexChanged

                    Dim ObjAdapter1 As New OleDbDataAdapter()
                    Dim Nl As String, Ls As Int16 : Nl = ""
                    ' Builds the select list from the table's own columns. For example, columns
                    ' ID, A and B give "ID,A,B," and TrimEnd turns that into "ID,A,B". The fill
                    ' then matches the query's result columns to the typed columns by name.
                    For Ls = 0 To MyTable.Columns.Count - 1 : Nl = Nl & MyTable.Columns(Ls).ColumnName & "," : Next
                    ObjAdapter1.SelectCommand = New OleDbCommand("SELECT " & Nl.TrimEnd(","c) & " FROM [人事档案]", FrmLogin.SystemCon)
                    ObjAdapter1.Fill(MyTable) : Dv1.Table = MyTable : C1FlexGrid1.DataSource = Dv1 : FieldSet()

                    Cmd = New OleDbCommand("SELECT 排序结果 FROM 排序 WHERE 所属窗体=?", FrmLogin.SystemCon) : Cmd.Parameters.AddWithValue("所属窗体", Text)
                    ' ExecuteScalar returns Nothing when no sort row is saved for this caption.
                    ' Otherwise the stored text is used as the DataView sort expression. The query
                    ' runs twice.
                    If Not IsNothing(Cmd.ExecuteScalar) Then Dv1.Sort = Cmd.ExecuteScalar
                    AddHandler C1FlexGrid1.SelChange, AddressOf C1FlexGrid1_SelChange : C1FlexGrid1.Row = -1
                    ' The header row is excluded from the count. Because subtraction binds tighter
                    ' than &, 11 grid rows show "记录总数：10".
                    FrmMdi.Msg.Text = "记录总数：" & C1FlexGrid1.Rows.Count - 1
                    ' Leaves early so the shared fill path at the end doesn't run again for this
                    ' report.
                    Exit Sub
                Case "人员变动"
                    '人员变动表
                    Cmd = New OleDbCommand("SELECT 人员变动.ID,人员变动.变动日期,人员变动.变动前部门,人员变动.变动后部门,人员变动.变动前岗位,人员变动.变动后岗位,人员变动.变动前工资等级,人员变动.变动后工资等级,人员变动.变动说明,人事档案.职员代码 AS 职员代码,人事档案.职员姓名 AS 职员姓名,人事档案_1.职员姓名 AS 经办人 FROM 人事档案 INNER JOIN (人员变动 LEFT JOIN 人事档案 AS 人事档案_1 ON 人员变动.经办人ID=人事档案_1.ID) ON 人事档案.ID=人员变动.人事档案ID", FrmLogin.SystemCon)

                    ' Rows are copied by column name. If a metadata column isn't among the query's
                    ' aliases, the reader throws and the Catch block reports the error.
                    Myreader = Cmd.ExecuteReader
                    Do While Myreader.Read = True
                        Dim MyRow As DataRow = MyTable.NewRow
                        For Ls As Int16 = 0 To MyTable.Columns.Count - 1 : MyRow(MyTable.Columns(Ls).ColumnName) = Myreader(MyTable.Columns(Ls).ColumnName) : Next
                        MyTable.Rows.Add(MyRow)
                    Loop : Myreader.Close() : Dv1.Table = MyTable : C1FlexGrid1.DataSource = Dv1
                    Cmd = New OleDbCommand("SELECT 排序结果 FROM 排序 WHERE 所属窗体=?", FrmLogin.SystemCon) : Cmd.Parameters.AddWithValue("所属窗体", Text)
                    If Not IsNothing(Cmd.ExecuteScalar) Then Dv1.Sort = Cmd.ExecuteScalar
                    FieldSet()
                    ' Walks the grid's data rows (row 0 is the header) after sorting and
                    ' formatting. Each before/after pair is blanked when nothing changed or when
                    ' the after-value is empty. For example, 变动前部门 "A" with 变动后部门 "A" shows both
                    ' cells empty, so only changed fields remain visible.
                    For Ls As Integer = 1 To C1FlexGrid1.Rows.Count - 1
                        If C1FlexGrid1.Rows(Ls).Item("变动前部门") = C1FlexGrid1.Rows(Ls).Item("变动后部门") Or C1FlexGrid1.Rows(Ls).Item("变动后部门") = "" Then C1FlexGrid1.Rows(Ls).Item("变动前部门") = "" : C1FlexGrid1.Rows(Ls).Item("变动后部门") = ""
                        If C1FlexGrid1.Rows(Ls).Item("变动前岗位") = C1FlexGrid1.Rows(Ls).Item("变动后岗位") Or C1FlexGrid1.Rows(Ls).Item("变动后岗位") = "" Then C1FlexGrid1.Rows(Ls).Item("变动前岗位") = "" : C1FlexGrid1.Rows(Ls).Item("变动后岗位") = ""
                        If C1FlexGrid1.Rows(Ls).Item("变动前工资等级") = C1FlexGrid1.Rows(Ls).Item("变动后工资等级") Or C1FlexGrid1.Rows(Ls).Item("变动后工资等级") = "" Then C1FlexGrid1.Rows(Ls).Item("变动前工资等级") = "" : C1FlexGrid1.Rows(Ls).Item("变动后工资等级") = ""
                    Next
                    Exit Sub
                ' This case and the following ones only assign Cmd. Execution then falls through
                ' to the shared fill path after End Select.
                Case "人员奖惩"
                    Cmd = New OleDbCommand("SELECT 人员奖惩.ID,人员奖惩.奖惩类型,人员奖惩.奖惩内容,人员奖惩.奖惩级别,人员奖惩.奖惩原因,人员奖惩.奖惩日期,人员奖惩.奖励金额,人员奖惩.罚款金额,人员奖惩.撤消日期,人员奖惩.撤消原因,人员奖惩.状态,人事档案.职员代码 AS 职员代码,人事档案.职员姓名 AS 职员姓名,人事档案.部门 AS 部门,人事档案_1.职员姓名 AS 批准人,人事档案_1.部门 AS 批准部门 FROM 人事档案 INNER JOIN (人员奖惩 LEFT JOIN 人事档案 AS 人事档案_1 ON 人员奖惩.批准人ID=人事档案_1.ID) ON 人事档案.ID=人员奖惩.人事档案ID", FrmLogin.SystemCon)
                Case "职称评定"
                    Cmd = New OleDbCommand("SELECT 职称评定.ID,职称评定.取得日期,职称评定.取得方式,职称评定.职称,职称评定.聘用岗位,职称评定.聘用部门,职称评定.职称外语,职称评定.职称外语取得日期,职称评定.职称电脑,职称评定.职称电脑取得日期,职称评定.聘用起始日期,职称评定.聘用终止日期,职称评定.备注,人事档案.职员代码 AS 职员代码,人事档案.职员姓名 AS 职员姓名,人事档案.部门 AS 部门 FROM 人事档案 INNER JOIN 职称评定 ON 人事档案.ID=职称评定.人事档案ID", FrmLogin.SystemCon)
                Case "培训管理"
                    Cmd = New OleDbCommand("SELECT 培训管理.ID,培训管理.成绩,培训管理.培训结果,培训管理.培训费用,培训管理.备注,培训管理.培训名称,培训管理.培训内容,培训管理.培训对象,培训管理.开始时间,培训管理.结束时间,培训管理.培训单位,培训管理.培训讲师,培训管理.培训地点,人事档案.职员代码 AS 职员代码,人事档案.职员姓名 AS 职员姓名,人事档案.部门 AS 部门 FROM 人事档案 INNER JOIN 培训管理 ON 人事档案.ID=培训管理.人事档案ID", FrmLogin.SystemCon)
                Case "考评管理"
                    Cmd = New OleDbCommand("SELECT 考评管理.ID,考评管理.考评状态,考评管理.考评项目,考评管理.考评内容,考评管理.考评结果,考评管理.考评等级,考评管理.考评分数,考评管理.考评日期,考评管理.备注,人事档案.职员代码 AS 职员代码,人事档案.职员姓名 AS 职员姓名,人事档案.部门 AS 部门,人事档案_1.职员姓名 AS 考评人,人事档案_1.部门 AS 批准部门 FROM 人事档案 INNER JOIN (考评管理 LEFT JOIN 人事档案 AS 人事档案_1 ON 考评管理.考评人ID=人事档案_1.ID) ON 人事档案.ID=考评管理.人事档案ID", FrmLogin.SystemCon)
                Case "合同管理"
                    Cmd = New OleDbCommand("SELECT 合同管理.ID,合同管理.合同编号,合同管理.合同类型,合同管理.签订日期,合同管理.生效日期,合同管理.终止日期,合同管理.合同状态,合同管理.备注,人事档案.职员代码 AS 职员代码,人事档案.职员姓名 AS 职员姓名,人事档案.部门 AS 部门 FROM 人事档案 INNER JOIN 合同管理 ON 人事档案.ID=合同管理.人事档案ID", FrmLogin.SystemCon)
                    Myreader = Cmd.ExecuteReader
                    Do While Myreader.Read = True
                        Dim MyRow As DataRow = MyTable.NewRow
                        For Ls As Int16 = 0 To MyTable.Columns.Count - 1 : MyRow(MyTable.Columns(Ls).ColumnName) = Myreader(MyTable.Columns(Ls).ColumnName) : Next
                        ' The status is replaced only in the loaded row, not in the database. The
                        ' comparison is strict, so an end date of today keeps its stored status,
                        ' an end date of yesterday shows "到期", and a null end date is left
                        ' unchanged.
                        If Myreader("终止日期") IsNot DBNull.Value AndAlso CType(Myreader("终止日期"), DateTime) < Date.Today Then MyRow("合同状态") = "到期"
                        MyTable.Rows.Add(MyRow)
                    Loop : Myreader.Close() : Dv1.Table = MyTable : C1FlexGrid1.DataSource = Dv1 : FieldSet()
                    ' For 合同管理, the saved sort is applied after FieldSet, whereas 人员变动 applies it
                    ' before.
                    Cmd = New OleDbCommand("SELECT 排序结果 FROM 排序 WHERE 所属窗体=?", FrmLogin.SystemCon) : Cmd.Parameters.AddWithValue("所属窗体", Text)
                    If Not IsNothing(Cmd.ExecuteScalar) Then Dv1.Sort = Cmd.ExecuteScalar
                    Exit Sub
                Case "证照管理"
                    Cmd = New OleDbCommand("SELECT 证照管理.ID,证照管理.证照类型,证照管理.证照名称,证照管理.证照编号,证照管理.取得日期,证照管理.失效日期,证照管理.发证机构,证照管理.图片路径,人事档案.职员代码 AS 职员代码,人事档案.职员姓名 AS 职员姓名,人事档案.部门 AS 部门 FROM 人事档案 INNER JOIN 证照管理 ON 人事档案.ID=证照管理.人事档案ID", FrmLogin.SystemCon)
                Case "物品管理"
                    Cmd = New OleDbCommand("SELECT 物品管理.ID,物品管理.物品名称,物品管理.领用日期,物品管理.归还日期,物品管理.数量,物品管理.单价,物品管理.总价,物品管理.备注,人事档案.职员代码 AS 职员代码,人事档案.职员姓名 AS 职员姓名,人事档案.部门 AS 部门 FROM 人事档案 INNER JOIN 物品管理 ON 人事档案.ID=物品管理.人事档案ID", FrmLogin.SystemCon)
                Case "招聘计划"
                    ' SELECT * is acceptable because the copy loop reads only the columns the
                    ' table defines. Any extra fields in the result are ignored.
                    Cmd = New OleDbCommand("SELECT * FROM 招聘计划", FrmLogin.SystemCon)
                Case "人才储备"
                    Cmd = New OleDbCommand("SELECT * FROM 人才储备", FrmLogin.SystemCon)
            End Select

            ' Shared fill path for the cases that only set Cmd. It copies every row by column
            ' name, binds the view, formats the grid, then applies the saved sort.
            Myreader = Cmd.ExecuteReader
            Do While Myreader.Read = True
                Dim MyRow As DataRow = MyTable.NewRow
                For Ls As Int16 = 0 To MyTable.Columns.Count - 1 : MyRow(MyTable.Columns(Ls).ColumnName) = Myreader(MyTable.Columns(Ls).ColumnName) : Next
                MyTable.Rows.Add(MyRow)
            Loop : Myreader.Close() : Dv1.Table = MyTable : C1FlexGrid1.DataSource = Dv1 : FieldSet()
            Cmd = New OleDbCommand("SELECT 排序结果 FROM 排序 WHERE 所属窗体=?", FrmLogin.SystemCon) : Cmd.Parameters.AddWithValue("所属窗体", Text)
            If Not IsNothing(Cmd.ExecuteScalar) Then Dv1.Sort = Cmd.ExecuteScalar
        Catch ex As Exception
            ' Closes a reader left open by the failure, because an OleDb connection with an open
            ' reader can't run further commands on FrmLogin.SystemCon.
            If Myreader IsNot Nothing AndAlso Not Myreader.IsClosed Then Myreader.Close()
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Applies each 列属性 row, in 排序 order, to grid columns starting at index 1, past the fixed
    ''' column 0. It sets name, caption, width, visibility and alignment, then a data type, format
    ''' and alignment that depend on the declared type.
    ''' </summary>
    Private Sub FieldSet()
        '可见性设置
        Try
            Cmd = New OleDbCommand("SELECT 列名,列宽,显示,数据类型 FROM 列属性 WHERE 所属窗体=? ORDER BY 排序 ASC", FrmLogin.SystemCon) : Cmd.Parameters.AddWithValue("所属窗体", Text)
            Myreader = Cmd.ExecuteReader
            Dim Lo As Int16 = 1
            Do While Myreader.Read = True
                ' Setting Name lets other code address the column by its metadata name, as the
                ' 人员变动 loop does with Rows(Ls).Item("变动前部门").
                C1FlexGrid1.Cols(Lo).Name = Myreader("列名")
                C1FlexGrid1.Cols(Lo).Caption = Myreader("列名")
                ' The stored width is assigned directly to Width, which is in pixels.
                C1FlexGrid1.Cols(Lo).Width = Myreader("列宽")
                C1FlexGrid1.Cols(Lo).Visible = Myreader("显示")
                C1FlexGrid1.Cols(Lo).TextAlignFixed = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                Select Case Myreader("数据类型")
                    Case "日期"
                        C1FlexGrid1.Cols(Lo).DataType = GetType(DateTime) : C1FlexGrid1.Cols(Lo).Format = "yyyy-MM-dd" : C1FlexGrid1.Cols(Lo).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                    Case "实数"
                        ' "N2" shows two decimals with grouping. For example, 1234.5 is shown as
                        ' 1,234.50 under a culture that uses comma grouping.
                        C1FlexGrid1.Cols(Lo).DataType = GetType(Double) : C1FlexGrid1.Cols(Lo).Format = "N2" : C1FlexGrid1.Cols(Lo).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.RightCenter
                    Case "整数"
                        C1FlexGrid1.Cols(Lo).DataType = GetType(Int32) : C1FlexGrid1.Cols(Lo).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.RightCenter
                    Case "是/否"
                        C1FlexGrid1.Cols(Lo).DataType = GetType(Boolean) : C1FlexGrid1.Cols(Lo).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                    Case "文本"
                        C1FlexGrid1.Cols(Lo).DataType = GetType(String) : C1FlexGrid1.Cols(Lo).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter
                End Select
                ' Lo advances once per metadata row, whatever its type, so grid column positions
                ' follow the metadata order one-to-one.
                Lo += 1
            Loop
            Myreader.Close()
        Catch ex As Exception
            ' Errors are only shown to the user. Formatting stops at the failing column, and the
            ' rows already bound stay in the grid.
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
