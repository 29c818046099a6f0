' A personnel picker form. On load it builds a department tree from the 部门 table, fills a category
' combo box from 基础资料, and copies the 人事档案 rows into an in-memory table whose first column is a
' Boolean 选中 flag; the grid is bound to that table through MyDataView. The tree selection, the
' category and the search text all lead to SelSplit, which rebuilds MyDataView.RowFilter from all
' three at once instead of stacking filters. Column names, widths and visibility come from 列属性
' rows keyed by the form's title, and resizing a column writes the new width back. Multi is read
' in Load and on double-click, so it must be set before the form loads.
Imports C1.Win.C1FlexGrid
Imports System.Data.OleDb

Public Class Frm人员选择
    Private Cmd As OleDbCommand
    Private Myreader As OleDbDataReader
    ''' <summary>
    ''' In-memory copy of 人事档案, with 选中 at column index 0 and the query's columns after it; it stays
    ''' the data source for MyDataView for the life of the form.
    ''' </summary>
    Dim MyTable As DataTable
    Dim DSTree As DataSet
    Dim MyDataView As DataView
    ''' <summary>
    ''' False hides the 选中 column and the two select buttons and lets a double-click close the
    ''' dialog with OK; True keeps checkbox selection.
    ''' </summary>
    Friend Multi As Boolean
    ''' <summary>
    ''' Accumulator shared by SelSplit and Sub_Tree; SelSplit empties it before each walk, so
    ''' clauses never carry over from an earlier selection.
    ''' </summary>
    Dim Sub_TreeNode As String

    Private Sub FindTextBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles FindTextBox.Enter
        Try
            FrmMdi.ChangeControlIme(sender.Handle)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub FindTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles FindTextBox.TextChanged
        Try
            SelSplit()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Takes the Asc code of the first character as a Short and returns a letter when the code
    ''' falls in one of the listed ranges; the letters run A to Z but skip I, U and V. Any code
    ''' outside every range returns the input unchanged: "a" gives Asc 97, which is positive, so "a"
    ''' comes back. An empty string makes Asc throw; the error is shown and the function returns
    ''' Nothing.
    ''' </summary>
    Shared Function py(ByVal mystr As String) As String
        Try
            Dim tempchar As Short
            tempchar = Asc(mystr)
            If tempchar >= -20319 And tempchar <= -20284 Then
                py = "A"
            ElseIf tempchar >= -20283 And tempchar <= -19776 Then
                py = "B"
            ElseIf tempchar >= -19775 And tempchar <= -19219 Then
                py = "C"
            ElseIf tempchar >= -19218 And tempchar <= -18711 Then
                py = "D"
            ElseIf tempchar >= -18710 And tempchar <= -18527 Then
                py = "E"
            ElseIf tempchar >= -18526 And tempchar <= -18240 Then
                py = "F"
            ElseIf tempchar >= -18239 And tempchar <= -17923 Then
                py = "G"
            ElseIf tempchar >= -17922 And tempchar <= -17418 Then
                py = "H"
            ElseIf tempchar >= -17417 And tempchar <= -16475 Then
                py = "J"
            ElseIf tempchar >= -16474 And tempchar <= -16213 Then
                py = "K"
            ElseIf tempchar >= -16212 And tempchar <= -15641 Then
                py = "L"
            ElseIf tempchar >= -15640 And tempchar <= -15166 Then
                py = "M"
            ElseIf tempchar >= -15165 And tempchar <= -14923 Then
                py = "N"
            ElseIf tempchar >= -14922 And tempchar <= -14915 Then
                py = "O"
            ElseIf tempchar >= -14914 And tempchar <= -14631 Then
                py = "P"
            ElseIf tempchar >= -14630 And tempchar <= -14150 Then
                py = "Q"
            ElseIf tempchar >= -14149 And tempchar <= -14091 Then
                py = "R"
            ElseIf tempchar >= -14090 And tempchar <= -13319 Then
                py = "S"
            ElseIf tempchar >= -13318 And tempchar <= -12839 Then
                py = "T"
            ElseIf tempchar >= -12838 And tempchar <= -12557 Then
                py = "W"
            ElseIf tempchar >= -12556 And tempchar <= -11848 Then
                py = "X"
            ElseIf tempchar >= -11847 And tempchar <= -11056 Then
                py = "Y"
            ElseIf tempchar >= -11055 And tempchar <= -10247 Then
                py = "Z"
            Else
                py = mystr
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Runs py over each character and concatenates the results, so the output has one character
    ''' per input character. The result starts as Nothing, so an empty input returns Nothing.
    ''' </summary>
    Shared Function getPY(ByVal str As String) As String
        Try
            Dim i As Short
            For i = 0 To (Len(str) - 1)
                getPY = getPY & py(Mid(str, i + 1, 1))
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Has no Handles clause; Load attaches it only after the combo box is filled and set to index
    ''' 0, so that selection does not reach SelSplit while MyDataView is still Nothing.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            If MyDataView.Count > 0 Then
                SelSplit()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub TreeView1_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
        SelSplit()
    End Sub

    ''' <summary>
    ''' Depth-first walk that adds an equality clause for every node whose SelectedImageIndex is 2.
    ''' AddTree sets a node's images to 0 once it gets children, so only nodes without children are
    ''' collected.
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

    ''' <summary>
    ''' Case order matters in the Select Case True: the IsNothing test comes first, so the later
    ''' cases never read SelectedNode when no node is selected. The root node "全部" and any other
    ''' node match everything, a parent node (ImageIndex 0) matches all its leaf departments, and a
    ''' leaf matches its own department.
    ''' </summary>
    Private Sub SelSplit()
        Try
            Dim PartsQuery, TypeQuery As String
            ' Clearing the filter first puts every row back into the grid, so the row scan below
            ' checks every employee and not just those left by the previous filter.
            MyDataView.RowFilter = ""
            If ComboBox1.Text = "<全部类别人员>" Then
                TypeQuery = "人员类别 LIKE '%'"
            Else
                TypeQuery = "人员类别='" & ComboBox1.Text.Replace("'", "''") & "'"
            End If
            Select Case True
                Case IsNothing(TreeView1.SelectedNode)
                    PartsQuery = "部门 LIKE '%'"
                Case TreeView1.SelectedNode.Text = "全部"
                    PartsQuery = "部门 LIKE '%'"
                Case TreeView1.SelectedNode.ImageIndex = 0
                    Sub_TreeNode = ""
                    For Each T As TreeNode In TreeView1.SelectedNode.Nodes
                        Sub_Tree(T)
                    Next
                    If Sub_TreeNode.Length > 4 Then
                        ' Drops the trailing " OR " (4 characters): "部门='A' OR 部门='B' OR " becomes
                        ' "部门='A' OR 部门='B'".
                        PartsQuery = Sub_TreeNode.Substring(0, Len(Sub_TreeNode) - 4)
                    End If
                Case TreeView1.SelectedNode.SelectedImageIndex = 2
                    PartsQuery = "部门='" & TreeView1.SelectedNode.Text.Replace("'", "''") & "'"
                Case Else
                    PartsQuery = "部门 LIKE '%'"
            End Select
            Dim Parts, name As String
            Parts = ""
            name = "职员姓名 Like '%'"
            ' Initial-letter mode: each grid row's name is passed through getPY and compared by
            ' prefix with the upper-cased search text. Typing "zs" matches a name whose getPY
            ' result starts with "ZS". Every match becomes an exact-name clause. The loop starts
            ' at row 1, leaving row 0 out.
            If Me.RadioButton1.Checked = True Then
                For i As Short = 1 To Me.C1FlexGrid1.Rows.Count - 1
                    Dim mydata As String = getPY(Me.C1FlexGrid1.Rows(i)("职员姓名"))
                    If Me.FindTextBox.Text.Length <= mydata.Length Then
                        If Me.FindTextBox.Text.ToUpper = mydata.Substring(0, Len(Me.FindTextBox.Text)) Then
                            Parts = Parts & "职员姓名='" & Me.C1FlexGrid1.Rows(i)("职员姓名").ToString.Replace("'", "''") & "' OR "
                        End If
                    End If
                Next
                If Len(Parts) > 0 Then
                    Parts = Parts.Substring(0, Len(Parts) - 4)
                    name = Parts
                Else
                    ' When no name matches, this clause is used so that the filter matches only
                    ' empty names and does not fall back to matching everyone.
                    name = "职员姓名=''"
                End If
            Else
                ' Otherwise the search is a plain substring match on the name, with quotes doubled
                ' so the text cannot break the filter expression.
                name = "职员姓名 Like '%" & FindTextBox.Text.Replace("'", "''") & "%'"
            End If
            MyDataView.RowFilter = "(" & TypeQuery & ") AND (" & PartsQuery & ") AND (" & name & ")"
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Recursively adds the departments whose 上级代码 equals ParentID. Load passes an empty ParentID,
    ''' which puts the top-level departments under the "全部" root. The view keeps the table's 节点位置
    ''' order, so sibling order follows that column.
    ''' </summary>
    Private Sub AddTree(ByVal ParentID As String, ByVal pNode As TreeNode)
        Try
            Dim Mydv As DataView
            Dim mynode As TreeNode
            Mydv = New DataView(DSTree.Tables(0))
            Mydv.RowFilter = "上级代码 ='" & ParentID.Replace("'", "''") & "'"
            For Each rs As DataRowView In Mydv
                If pNode Is Nothing Then
                    mynode = TreeView1.Nodes(0).Nodes.Add(Nothing, rs("部门名称"), 1, 2)
                    AddTree(rs("部门代码"), mynode)
                Else
                    mynode = pNode.Nodes.Add(Nothing, rs("部门名称"), 1, 2)
                    ' A node that gets a child switches to image 0. SelSplit and Sub_Tree use that
                    ' change to tell parent nodes from leaf departments.
                    pNode.ImageIndex = 0
                    pNode.SelectedImageIndex = 0
                    AddTree(rs("部门代码"), mynode)
                End If
                mynode.EnsureVisible()
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub FrmRYSZ_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim MyAdp As OleDbDataAdapter
            MyAdp = New OleDbDataAdapter
            Me.TreeView1.Nodes.Clear()
            Me.TreeView1.Nodes.Add(Nothing, "全部", 3, 3)
            DSTree = New DataSet
            ' Department rows are loaded once into DSTree; AddTree filters them in memory at each
            ' level instead of querying again.
            MyAdp.SelectCommand = New OleDbCommand("SELECT * FROM 部门 ORDER BY 节点位置", FrmLogin.SystemCon)
            MyAdp.Fill(DSTree)
            AddTree("", Nothing)

            Me.ComboBox1.Items.Clear()
            Me.ComboBox1.Items.Add("<全部类别人员>")
            Me.Cmd = New OleDbCommand("SELECT 项目值 FROM 基础资料 WHERE 选项卡='人员类别' ORDER BY 排序 ASC", FrmLogin.SystemCon)
            Me.Myreader = Me.Cmd.ExecuteReader
            Do While Me.Myreader.Read
                Me.ComboBox1.Items.Add(Me.Myreader("项目值"))
            Loop
            Me.Myreader.Close()
            Me.ComboBox1.SelectedIndex = 0

            '建立表对象
            Me.MyTable = New DataTable
            Me.MyTable.TableName = "人事档案"
            '建立列对象
            Dim MyCol As DataColumn
            MyCol = New DataColumn
            MyCol.ColumnName = "选中"
            MyCol.DataType = GetType(System.Boolean)
            ' 选中 is added before the schema columns so it sits at index 0. The copy loop below
            ' starts at 1 for that reason, and FieldSet's positional settings rely on this layout.
            Me.MyTable.Columns.Add(MyCol)
            Me.Cmd = New OleDbCommand("SELECT ID,职员代码,职员姓名,部门,岗位,入职日期,手机,人员类别 FROM 人事档案 ORDER BY 职员代码 ASC", FrmLogin.SystemCon)
            Me.Myreader = Me.Cmd.ExecuteReader
            Dim MyTableSchema As DataTable = Me.Myreader.GetSchemaTable()
            For i As Short = 0 To MyTableSchema.Rows.Count - 1
                MyCol = New DataColumn
                MyCol.ColumnName = MyTableSchema.Rows(i)("ColumnName")
                MyCol.DataType = MyTableSchema.Rows(i)("DataType")
                Me.MyTable.Columns.Add(MyCol)
            Next
            Dim myRow As DataRow '建立行对象
            Do While Me.Myreader.Read
                myRow = Me.MyTable.NewRow '行初始化
                myRow("选中") = False
                For i As Short = 1 To Me.MyTable.Columns.Count - 1
                    ' Each value is copied by column name, so a query column that is missing from
                    ' MyTable would throw here.
                    myRow(Me.MyTable.Columns(i).ColumnName) = Me.Myreader(Me.MyTable.Columns(i).ColumnName)
                Next
                Me.MyTable.Rows.Add(myRow)
            Loop
            Me.Myreader.Close() '将读到的数据写到表
            MyDataView = New DataView
            MyDataView.Table = Me.MyTable
            Me.C1FlexGrid1.DataSource = MyDataView
            ' Attached after SelectedIndex was set to 0 above, so filling the combo box does not
            ' run SelSplit before the view exists.
            AddHandler ComboBox1.SelectedIndexChanged, AddressOf ComboBox1_SelectedIndexChanged
            FieldSet()
            If Multi = False Then
                Me.BtnAllClear.Visible = False
                Me.BtnAllSel.Visible = False
                Me.C1FlexGrid1.Cols("选中").Visible = False
            End If
        Catch ex As Exception
            If Me.Myreader IsNot Nothing AndAlso Not Me.Myreader.IsClosed Then Me.Myreader.Close()
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Applies the 列属性 rows for this form's title to the grid by position, starting at column 0, so
    ''' the 排序 order must match the column layout of MyTable. Each column's Name and Caption are set
    ''' from 列名, and later name lookups such as Cols("选中") and the width update use those names.
    ''' </summary>
    Private Sub FieldSet()
        Try
            Me.Cmd = New OleDbCommand("SELECT * FROM 列属性 WHERE 所属窗体=? ORDER BY 排序 ASC", FrmLogin.SystemCon)
            Me.Cmd.Parameters.AddWithValue("@所属窗体", Me.Text)
            Me.Myreader = Me.Cmd.ExecuteReader
            Dim i As Short
            i = 0
            Do While Me.Myreader.Read
                Me.C1FlexGrid1.Cols(i).Name = Me.Myreader("列名")
                Me.C1FlexGrid1.Cols(i).Caption = Me.Myreader("列名")
                Me.C1FlexGrid1.Cols(i).Width = Me.Myreader("列宽")
                Me.C1FlexGrid1.Cols(i).Visible = Me.Myreader("显示")
                Me.C1FlexGrid1.Cols(i).AllowEditing = False
                Me.C1FlexGrid1.Cols(i).TextAlignFixed = TextAlignEnum.CenterCenter
                Select Case Me.Myreader("数据类型")
                    Case "日期"
                        Me.C1FlexGrid1.Cols(i).TextAlign = TextAlignEnum.CenterCenter
                        Me.C1FlexGrid1.Cols(i).DataType = GetType(System.DateTime)
                        Me.C1FlexGrid1.Cols(i).Format = "yyyy-MM-dd"
                    Case "数字"
                        Me.C1FlexGrid1.Cols(i).TextAlign = TextAlignEnum.RightCenter
                        Me.C1FlexGrid1.Cols(i).DataType = GetType(System.Double)
                        Me.C1FlexGrid1.Cols(i).Format = "N2"
                    Case "是/否"
                        Me.C1FlexGrid1.Cols(i).TextAlign = TextAlignEnum.CenterCenter
                        Me.C1FlexGrid1.Cols(i).DataType = GetType(System.Boolean)
                End Select
                i = i + 1
            Loop
            Me.Myreader.Close()
            Me.C1FlexGrid1.Cols("选中").AllowEditing = True
            ' The last grid column is always hidden, whatever 列属性 says for it.
            Me.C1FlexGrid1.Cols(Me.C1FlexGrid1.Cols.Count - 1).Visible = False
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' Closes the reader on failure too; otherwise the next command on the shared
            ' connection could fail while this reader is still open.
            If Me.Myreader IsNot Nothing AndAlso Not Me.Myreader.IsClosed Then
                Me.Myreader.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' The parameters go in the same order as the ? placeholders because OleDb binds them by
    ''' position, not by name. The row is found by form title and caption, and the caption is the 列名
    ''' that FieldSet set.
    ''' </summary>
    Private Sub C1FlexGrid1_AfterResizeColumn(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles C1FlexGrid1.AfterResizeColumn '格式变动后保存
        Try
            Me.Cmd = New OleDbCommand("UPDATE 列属性 SET 列宽=? WHERE 所属窗体=? AND 列名=?", FrmLogin.SystemCon)
            Me.Cmd.Parameters.AddWithValue("@列宽", Me.C1FlexGrid1.Cols(e.Col).Width.ToString)
            Me.Cmd.Parameters.AddWithValue("@所属窗体", Me.Text)
            Me.Cmd.Parameters.AddWithValue("@列名", Me.C1FlexGrid1.Cols(e.Col).Caption)
            Me.Cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Only rows shown in the grid, which are the rows passing the current filter, are set; row 0
    ''' is skipped as in SelSplit.
    ''' </summary>
    Private Sub BtnAllSel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAllSel.Click
        Try
            For i As Short = 1 To Me.C1FlexGrid1.Rows.Count - 1
                Me.C1FlexGrid1.Rows(i)("选中") = True
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub BtnAllClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAllClear.Click
        Try
            For i As Short = 1 To Me.C1FlexGrid1.Rows.Count - 1
                Me.C1FlexGrid1.Rows(i)("选中") = False
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' In single-selection mode a double-click closes the form with OK; in multi-selection mode a
    ''' double-click does nothing.
    ''' </summary>
    Private Sub C1FlexGrid1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles C1FlexGrid1.DoubleClick
        Try
            If Me.Multi = False Then
                Me.DialogResult = Windows.Forms.DialogResult.OK
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
