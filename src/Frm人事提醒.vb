Imports System.Data.OleDb

Public Class Frm人事提醒
    Dim Cmd As OleDbCommand
    Dim Myreader As OleDbDataReader

    Friend MyTable As DataTable
    Friend DvTable As DataTable

    Dim Cols As DataColumnCollection
    Dim MyCol As DataColumn

    Private Sub Frm人事提醒_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Cmd = New OleDbCommand("SELECT 自动运行提醒 FROM 账套设置", FrmLogin.SystemCon)
            CheckBox1.Checked = Cmd.ExecuteScalar
            ' The handler is attached only after Checked is set from the stored value, so loading
            ' the setting does not write it straight back. Removing it first keeps a single
            ' subscription when Load runs again after the add or modify dialogs.
            RemoveHandler CheckBox1.CheckedChanged, AddressOf CheckBox1_CheckedChanged
            AddHandler CheckBox1.CheckedChanged, AddressOf CheckBox1_CheckedChanged

            ' The tree is rebuilt from scratch on every Load. The root "全部" uses image 2, and each
            ' reminder item is added under it.
            TreeView1.Nodes.Clear()
            TreeView1.Nodes.Add("全部", "全部", 2, 2)
            Cmd = New OleDbCommand("SELECT 名称,公式 FROM 人事提醒", FrmLogin.SystemCon)
            Myreader = Cmd.ExecuteReader
            While Myreader.Read
                ' Each reminder's stored 公式 text becomes the WHERE clause of a count over 人事档案.
                ' For example, a formula matching 3 people gives the node text "名称 3 人".
                Dim Commad1 As OleDbCommand = New OleDbCommand("SELECT COUNT(ID) AS 人数 FROM 人事档案 WHERE " + Myreader("公式").ToString, FrmLogin.SystemCon)

                Dim MyNode As New TreeNode
                ' The node Name keeps the bare 名称 so that the other handlers can look the reminder
                ' up by name. Text adds the count for display only.
                MyNode.Name = Myreader("名称")
                MyNode.SelectedImageIndex = 1
                MyNode.ImageIndex = 0
                MyNode.Text = Myreader("名称") + " " + Commad1.ExecuteScalar.ToString + " 人"

                ' Items that match at least one person are drawn in red. Items that match nobody
                ' keep the default colour.
                If Commad1.ExecuteScalar > 0 Then
                    MyNode.ForeColor = Color.Red
                End If

                TreeView1.Nodes(0).Nodes.Add(MyNode)
            End While
            Myreader.Close()
            TreeView1.ExpandAll()
            ' Selecting the root raises AfterSelect, but the root has no parent, so the grid is
            ' not filled here.
            TreeView1.SelectedNode = TreeView1.Nodes(0)

            ' The table schema is built from 列属性 rows for 人事档案 in 排序 order, with an integer ID
            ' column first. These column names are what AfterSelect reads from each database row.
            MyTable = New DataTable
            Cmd = New OleDbCommand("SELECT 列名,数据类型 FROM 列属性 WHERE 所属窗体='人事档案' ORDER BY 排序 ASC", FrmLogin.SystemCon)
            MyTable.TableName = Me.Text
            Cols = MyTable.Columns
            MyCol = Cols.Add("ID", GetType(Integer))
            Myreader = Cmd.ExecuteReader()
            While Myreader.Read()
                ' A 数据类型 value other than the five listed labels adds no column, so that field is
                ' left out of the table.
                Select Case Myreader("数据类型")
                    Case "文本"
                        MyCol = Cols.Add(Myreader("列名"), GetType(String))
                    Case "整数"
                        MyCol = Cols.Add(Myreader("列名"), GetType(Integer))
                    Case "实数"
                        MyCol = Cols.Add(Myreader("列名"), GetType(Double))
                    Case "日期"
                        MyCol = Cols.Add(Myreader("列名"), GetType(DateTime))
                    Case "是/否"
                        MyCol = Cols.Add(Myreader("列名"), GetType(Boolean))
                End Select
            End While
            Myreader.Close()
            C1FlexGrid1.DataSource = MyTable

            ' The same 列属性 rows are read again in the same 排序 order to set each grid column's
            ' name, caption, width and visibility. The grid columns are counted from 1 by s.
            Cmd = New OleDbCommand("SELECT 列名,列宽,显示,数据类型 FROM 列属性 WHERE 所属窗体='人事档案' ORDER BY 排序 ASC", FrmLogin.SystemCon)
            Myreader = Cmd.ExecuteReader()
            Dim s As Short = 1
            While Myreader.Read
                C1FlexGrid1.Cols(s).Name = Myreader("列名")
                C1FlexGrid1.Cols(s).Caption = Myreader("列名")
                C1FlexGrid1.Cols(s).Width = Myreader("列宽")
                C1FlexGrid1.Cols(s).Visible = Myreader("显示")
                C1FlexGrid1.Cols(s).TextAlignFixed = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                Select Case Myreader("数据类型")
                    Case "日期"
                        C1FlexGrid1.Cols(s).DataType = GetType(DateTime)
                        ' Dates display as yyyy-MM-dd, and real numbers use N2, which shows two
                        ' decimals.
                        C1FlexGrid1.Cols(s).Format = "yyyy-MM-dd"
                        C1FlexGrid1.Cols(s).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                    Case "实数"
                        C1FlexGrid1.Cols(s).DataType = GetType(Double)
                        C1FlexGrid1.Cols(s).Format = "N2"
                        C1FlexGrid1.Cols(s).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.RightCenter
                    Case "整数"
                        C1FlexGrid1.Cols(s).DataType = GetType(Integer)
                        C1FlexGrid1.Cols(s).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.RightCenter
                    Case "是/否"
                        C1FlexGrid1.Cols(s).DataType = GetType(Boolean)
                        C1FlexGrid1.Cols(s).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                    Case "文本"
                        C1FlexGrid1.Cols(s).DataType = GetType(String)
                        C1FlexGrid1.Cols(s).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter
                End Select
                s = s + 1
            End While
            Myreader.Close()
        Catch ex As Exception
            ' A reader left open by a failure part-way through is closed here, so later commands
            ' on the shared connection can still execute.
            If Myreader IsNot Nothing AndAlso Not Myreader.IsClosed Then Myreader.Close()
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub TreeView1_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
        Try
            ' Only reminder child nodes fill the grid. The root has no parent, so it is ignored
            ' and the grid keeps its previous rows.
            If Not IsNothing(e.Node.Parent) Then
                Cmd = New OleDbCommand("SELECT 公式 FROM 人事提醒 WHERE 名称=?", FrmLogin.SystemCon)
                ' The name is bound to the positional ? placeholder. OleDb matches parameters by
                ' position, not by the "@名称" label.
                Cmd.Parameters.AddWithValue("@名称", TreeView1.SelectedNode.Name)

                MyTable.Rows.Clear()
                ' Cmd.ExecuteScalar runs the formula lookup before Cmd is reassigned, and its
                ' result becomes the WHERE clause of the people query.
                Cmd = New OleDbCommand("SELECT * FROM 人事档案 WHERE " + Cmd.ExecuteScalar, FrmLogin.SystemCon)
                Myreader = Cmd.ExecuteReader
                While Myreader.Read
                    Dim dRow As DataRow = MyTable.NewRow
                    ' Values are copied by column name for each column MyTable defines. If a name
                    ' is missing from 人事档案, the read throws and the catch below reports it.
                    For I As Int16 = 0 To MyTable.Columns.Count - 1
                        dRow(MyTable.Columns(I).ColumnName) = Myreader(MyTable.Columns(I).ColumnName)
                    Next
                    MyTable.Rows.Add(dRow)
                End While
                Myreader.Close()
            End If
        Catch ex As Exception
            If Myreader IsNot Nothing AndAlso Not Myreader.IsClosed Then Myreader.Close()
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub BtnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAdd.Click
        Try
            Dim Form人事提醒_子项 As New Frm人事提醒_子项
            Form人事提醒_子项.Text = "新增人事提醒"
            ' Only an OK result reloads the whole form, which refreshes the tree counts and
            ' rebuilds the grid.
            If Form人事提醒_子项.ShowDialog = Windows.Forms.DialogResult.OK Then
                Frm人事提醒_Load(sender, e)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub BtnDel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnDel.Click
        Try
            ' Parent is Nothing only for the root, so these buttons act only on reminder items.
            If TreeView1.SelectedNode.Index <> -1 And Not IsNothing(TreeView1.SelectedNode.Parent) Then
                If MsgBox("确定删除提醒项目""" + TreeView1.SelectedNode.Name + """吗？", MsgBoxStyle.OkCancel + MsgBoxStyle.Question) = MsgBoxResult.Ok Then
                    Cmd = New OleDbCommand("DELETE * FROM 人事提醒 WHERE 名称=?", FrmLogin.SystemCon)
                    Cmd.Parameters.AddWithValue("@名称", TreeView1.SelectedNode.Name)
                    ' The row is deleted by name, and the node is removed directly without
                    ' reloading the form.
                    Cmd.ExecuteNonQuery()
                    TreeView1.SelectedNode.Remove()
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub BtnModify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnModify.Click
        Try
            If TreeView1.SelectedNode.Index <> -1 And Not IsNothing(TreeView1.SelectedNode.Parent) Then
                Dim Form人事提醒_子项 As New Frm人事提醒_子项
                Form人事提醒_子项.Text = "修改人事提醒"
                ' The reminder's ID is looked up by its name and handed to the dialog before it is
                ' shown.
                Cmd = New OleDbCommand("SELECT ID FROM 人事提醒 WHERE 名称=?", FrmLogin.SystemCon)
                Cmd.Parameters.AddWithValue("@名称", TreeView1.SelectedNode.Name)
                Form人事提醒_子项.ID = Cmd.ExecuteScalar
                If Form人事提醒_子项.ShowDialog = Windows.Forms.DialogResult.OK Then
                    Frm人事提醒_Load(sender, e)
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' This handler has no Handles clause; it is wired up in Load.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            ' Boolean.ToString yields "True" or "False", which is written literally into the SQL.
            ' The UPDATE has no WHERE clause, so it sets every row of 账套设置.
            Cmd = New OleDbCommand("UPDATE 账套设置 SET 自动运行提醒=" + CheckBox1.Checked.ToString, FrmLogin.SystemCon)
            Cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
