' Shows a table as an editable tree. Rows are loaded once into a DataSet, and AddTree turns them
' into nodes whose text is the row's code padded to 10 characters followed by its name. The add,
' modify, delete, up, down and drag-and-drop handlers change the tree first and then call Save.
' Save walks every node through Round to write each row's sibling position and parent code back to
' the table. The code inside the node text is the only link between a node and its row, and the
' form's caption supplies the table name and the prefix of the code and name columns.
Imports System.Data.OleDb
Public Class Frm树型项目
    ''' <summary>
    ''' Shared by Round, BtnDel_Click and DelSub; each use replaces it with a new command on
    ''' FrmLogin.SystemCon before executing, so no command state carries over between calls.
    ''' </summary>
    Dim Cmd As OleDbCommand
    Dim Myreader As OleDbDataReader
    Dim MyTable As DataTable
    ''' <summary>
    ''' Filled once at form load and only read by AddTree; later edits change the tree and the
    ''' database but not this copy.
    ''' </summary>
    Dim DSTree As DataSet
    '递归实现创建树的过程！ 
    Private Sub AddTree(ByVal ParentID As String, ByVal pNode As TreeNode)    
        Try
            ' Each row whose 上级代码 equals ParentID becomes a node, and the call recurses with that
            ' row's code to attach its children, so the subtree is built depth first. Siblings
            ' keep the 节点位置 order from the load query.
            Dim DV As New DataView(DSTree.Tables(0))
            ' Single quotes are doubled so the value stays inside the quoted filter literal; e.g.
            ' a code a'b gives 上级代码 ='a''b'.
            DV.RowFilter = "上级代码 ='" & ParentID.Replace("'", "''") & "'"
            For Each dr As DataRowView In DV
                Dim ptNode As TreeNode
                If pNode Is Nothing Then
                    ' Code 01 with name X gives "01", eight spaces, then "X"; every other method
                    ' recovers the code with Substring(0, 10).TrimEnd, so codes must not exceed 10
                    ' characters.
                    ptNode = TreeView1.Nodes.Add(Nothing, dr(Me.Text & "代码").ToString & Space(10 - Len(dr(Me.Text & "代码").ToString)) & dr(Me.Text & "名称").ToString, 1, 2)
                    AddTree(dr(Me.Text & "代码"), ptNode)
                Else
                    ptNode = pNode.Nodes.Add(Nothing, dr(Me.Text & "代码").ToString & Space(10 - Len(dr(Me.Text & "代码").ToString)) & dr(Me.Text & "名称").ToString, 1, 2)
                    ' Images 1/2 mark a leaf; a parent that gains a child switches to image 0 in
                    ' both states.
                    pNode.ImageIndex = 0
                    pNode.SelectedImageIndex = 0
                    AddTree(dr(Me.Text & "代码"), ptNode)
                End If
                ' Expands every ancestor, so the loaded tree opens fully expanded.
                ptNode.EnsureVisible()
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub FrmBMGL_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Dim DA As New OleDbDataAdapter()
            TreeView1.Nodes.Clear()
            DSTree = New DataSet()
            ' With a caption of X the table is X, and the columns read are X代码, X名称, 上级代码 and
            ' 节点位置.
            DA.SelectCommand = New OleDbCommand("SELECT * FROM " & Me.Text & " ORDER BY 节点位置", FrmLogin.SystemCon)
            DA.Fill(DSTree)
            ' Starts from rows whose 上级代码 holds the same value Round writes for root nodes.
            Call AddTree("", Nothing)
            ' Selecting the first node raises AfterSelect, which sets the buttons; with no nodes
            ' there is nothing to modify or delete.
            If TreeView1.Nodes.Count > 0 Then
                TreeView1.SelectedNode = TreeView1.Nodes.Item(0)
            Else
                BtnDel.Enabled = False
                BtnModify.Enabled = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    '递归实现更新表节点位置和上级代码
    Private Sub Round(ByVal n As TreeNode)
        Try
            ' The node is first reset to leaf icons; any child processed afterwards switches it
            ' back to the folder icon, so icons end up matching whether a node has children.
            n.ImageIndex = 1
            n.SelectedImageIndex = 2
            If n.Parent Is Nothing Then
                Cmd = New OleDbCommand("UPDATE " & Me.Text & " SET 节点位置=?,上级代码='' WHERE " & Me.Text & "代码=?", FrmLogin.SystemCon)
                ' OleDb parameters are positional, so they are added in the order of the ? marks.
                ' The position is the node's index among its siblings, e.g. a third child stores
                ' "2".
                Cmd.Parameters.AddWithValue("?", n.Index.ToString)
                Cmd.Parameters.AddWithValue("?", n.Text.Substring(0, 10).TrimEnd(" "))
            Else
                Cmd = New OleDbCommand("UPDATE " & Me.Text & " SET 节点位置=?," & "上级代码=?" & " WHERE " & Me.Text & "代码=?", FrmLogin.SystemCon)
                Cmd.Parameters.AddWithValue("?", n.Index.ToString)
                Cmd.Parameters.AddWithValue("?", n.Parent.Text.Substring(0, 10).TrimEnd(" "))
                Cmd.Parameters.AddWithValue("?", n.Text.Substring(0, 10).TrimEnd(" "))
                n.Parent.ImageIndex = 0
                n.Parent.SelectedImageIndex = 0
            End If
            Cmd.ExecuteNonQuery()

            For Each nd As TreeNode In n.Nodes
                Round(nd)
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Rewrites 節点位置 and 上级代码 for every node, so after each edit the table mirrors the tree's order
    ''' and nesting. Rows are matched by the code taken from each node's text.
    ''' </summary>
    Private Sub Save()
        Try
            For Each n As TreeNode In TreeView1.Nodes
                Round(n)
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    '   修改目录
    Private Sub BtnModify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnModify.Click
        Try
            Dim Fzd_Sub As New FrmBM_Sub
            Fzd_Sub.Text = "修改" & Me.Text & ""
            ' Code and name are split back out of the node text at the fixed 10-character
            ' boundary.
            Fzd_Sub.TextBox1.Text = TreeView1.SelectedNode.Text.Substring(0, 10).TrimEnd(" ")
            Fzd_Sub.TextBox2.Text = TreeView1.SelectedNode.Text.Substring(10, Len(TreeView1.SelectedNode.Text) - 10)
            If TreeView1.SelectedNode.Parent Is Nothing Then
                Fzd_Sub.ComboBox1.Items.AddRange(New Object() {"<无>"})
                Fzd_Sub.ComboBox1.SelectedIndex = 0
            Else
                ' Only "<无>" and the current parent's code are offered, so the dialog can keep the
                ' parent or move the node to the top level.
                Fzd_Sub.ComboBox1.Items.AddRange(New Object() {"<无>", TreeView1.SelectedNode.Parent.Text.Substring(0, 10).TrimEnd(" ")})
                Fzd_Sub.ComboBox1.SelectedIndex = 1
            End If
            If Fzd_Sub.ShowDialog = Windows.Forms.DialogResult.OK Then
                TreeView1.SelectedNode.Text = Fzd_Sub.TextBox1.Text & Space(10 - Len(Fzd_Sub.TextBox1.Text)) & Fzd_Sub.TextBox2.Text
                If Fzd_Sub.ComboBox1.SelectedIndex = 0 And Not (TreeView1.SelectedNode.Parent Is Nothing) Then
                    ' The node is moved by cloning it, together with its subtree, to the end of
                    ' the root list and removing the original; the clone is then selected.
                    TreeView1.Nodes.Insert(TreeView1.Nodes.Count, TreeView1.SelectedNode.Clone)
                    TreeView1.SelectedNode.Remove()
                    TreeView1.SelectedNode = TreeView1.Nodes.Item(TreeView1.Nodes.Count - 1)
                End If
                Call Save()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub BtnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAdd.Click
        Try
            Dim Fzd_Sub As New FrmBM_Sub
            Fzd_Sub.Text = "增加" & Me.Text & ""
            If TreeView1.Nodes.Count > 0 Then
                ' The selected node is offered as the parent of the new entry; choosing "<无>" adds
                ' it at the end of the top level instead.
                Fzd_Sub.ComboBox1.Items.AddRange(New Object() {"<无>", TreeView1.SelectedNode.Text.Substring(0, 10).TrimEnd(" ")})
                Fzd_Sub.ComboBox1.SelectedIndex = 1
            Else
                Fzd_Sub.ComboBox1.Items.AddRange(New Object() {"<无>"})
                Fzd_Sub.ComboBox1.SelectedIndex = 0
            End If
            If Fzd_Sub.ShowDialog = Windows.Forms.DialogResult.OK Then
                If Fzd_Sub.ComboBox1.SelectedIndex = 0 Then
                    ' The new node becomes the selection, so AfterSelect refreshes the buttons,
                    ' and Save then gives it its position.
                    TreeView1.SelectedNode = TreeView1.Nodes.Add(Fzd_Sub.TextBox1.Text & Space(10 - Len(Fzd_Sub.TextBox1.Text)) & Fzd_Sub.TextBox2.Text)
                Else
                    TreeView1.SelectedNode = TreeView1.SelectedNode.Nodes.Add(Fzd_Sub.TextBox1.Text & Space(10 - Len(Fzd_Sub.TextBox1.Text)) & Fzd_Sub.TextBox2.Text)
                End If
                Call Save()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub BtnDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDel.Click
        Try
            Cmd = New OleDbCommand("SELECT * FROM " & Me.Text & " WHERE 上级代码=?", FrmLogin.SystemCon)
            Cmd.Parameters.AddWithValue("?", TreeView1.SelectedNode.Text.Substring(0, 10).TrimEnd(" "))
            ' ExecuteScalar returns Nothing when the query yields no row, so any other result
            ' means the selected code has at least one child row.
            If Not (IsNothing(Cmd.ExecuteScalar)) Then
                If MsgBox("" & Me.Text & """" & TreeView1.SelectedNode.Text.Substring(10, Len(TreeView1.SelectedNode.Text) - 10) & """存在下级,删除将同步删除所属下级" & Me.Text & ",确定删除吗？", MsgBoxStyle.OkCancel + MsgBoxStyle.Information) = MsgBoxResult.Ok Then
                    ' DelSub deletes the deeper descendants first; the next two commands then
                    ' delete the direct children and the node itself.
                    Call DelSub(TreeView1.SelectedNode)
                    Cmd = New OleDbCommand("DELETE * FROM " & Me.Text & " WHERE 上级代码=?", FrmLogin.SystemCon)
                    Cmd.Parameters.AddWithValue("?", TreeView1.SelectedNode.Text.Substring(0, 10).TrimEnd(" "))
                    Cmd.ExecuteNonQuery()
                    Cmd = New OleDbCommand("DELETE * FROM " & Me.Text & " WHERE " & Me.Text & "代码=?", FrmLogin.SystemCon)
                    Cmd.Parameters.AddWithValue("?", TreeView1.SelectedNode.Text.Substring(0, 10).TrimEnd(" "))
                    Cmd.ExecuteNonQuery()
                Else
                    Exit Sub
                End If
            Else
                If MsgBox("确定删除" & Me.Text & """" & TreeView1.SelectedNode.Text.Substring(10, Len(TreeView1.SelectedNode.Text) - 10) & """吗？", MsgBoxStyle.OkCancel + MsgBoxStyle.Information) = MsgBoxResult.Ok Then
                    Cmd = New OleDbCommand("DELETE * FROM " & Me.Text & " WHERE " & Me.Text & "代码=?", FrmLogin.SystemCon)
                    Cmd.Parameters.AddWithValue("?", TreeView1.SelectedNode.Text.Substring(0, 10).TrimEnd(" "))
                    Cmd.ExecuteNonQuery()
                Else
                    Exit Sub
                End If
            End If
            ' After the rows are gone, the node leaves the view and Save renumbers the remaining
            ' siblings.
            TreeView1.SelectedNode.Remove()
            Call Save()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub DelSub(ByVal n As TreeNode)
        ' Post-order walk: for each child, it first clears deeper levels, then deletes the rows
        ' whose parent is that child. For A→B→C→D, DelSub(A) deletes D and then C, and the caller
        ' deletes B and A.
        For Each nd As TreeNode In n.Nodes
            DelSub(nd)
            Cmd = New OleDbCommand("DELETE * FROM " & Me.Text & " WHERE 上级代码=?", FrmLogin.SystemCon)
            Cmd.Parameters.AddWithValue("?", nd.Text.Substring(0, 10).TrimEnd(" "))
            Cmd.ExecuteNonQuery()
        Next
    End Sub
    '    上移
    Private Sub BtnUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnUp.Click
        Try
            ' The original is kept so it can be removed after its clone has been placed and
            ' selected.
            Dim OldNode As TreeNode = TreeView1.SelectedNode
            ' Select Case True runs the first case whose condition holds. Moving up does not swap
            ' siblings. With a previous sibling, the node becomes that sibling's last child; as a
            ' first child, it moves out one level to just before its parent.
            Select Case True
                Case TreeView1.SelectedNode.PrevNode Is Nothing = False
                    '至上一同级节点尾部
                    TreeView1.SelectedNode.PrevNode.Nodes.Insert(TreeView1.SelectedNode.PrevNode.Nodes.Count, TreeView1.SelectedNode.Clone)
                    TreeView1.SelectedNode = TreeView1.SelectedNode.PrevNode.LastNode
                ' Parent is never Nothing here, because AfterSelect disables BtnUp for the first
                ' root node, the only root without a previous sibling.
                Case TreeView1.SelectedNode.PrevNode Is Nothing = True And TreeView1.SelectedNode.Parent.Parent Is Nothing = True
                    '该节点是第一个二级节点，则移至第一级节点尾部
                    TreeView1.Nodes.Insert(TreeView1.SelectedNode.Parent.Index, TreeView1.SelectedNode.Clone)
                    ' SelectedNode is still the original, and its parent shifted one place down
                    ' with the insert, so Parent.Index - 1 is the clone; e.g. a parent at 2 moves
                    ' to 3 and the clone sits at 2.
                    TreeView1.SelectedNode = TreeView1.Nodes.Item(TreeView1.SelectedNode.Parent.Index - 1)
                Case TreeView1.SelectedNode.PrevNode Is Nothing = True And TreeView1.SelectedNode.Parent.Parent Is Nothing = False
                    '至上一第一级节点尾部
                    TreeView1.SelectedNode.Parent.Parent.Nodes.Insert(TreeView1.SelectedNode.Parent.Index, TreeView1.SelectedNode.Clone)
                    TreeView1.SelectedNode = TreeView1.SelectedNode.Parent.Parent.Nodes.Item(TreeView1.SelectedNode.Parent.Index - 1)
            End Select
            TreeView1.SelectedNode.ExpandAll()
            OldNode.Remove()
            Call Save()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    '    下移
    Private Sub BtnDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDown.Click
        Try
            Dim OldNode As TreeNode = TreeView1.SelectedNode
            Select Case True
                ' Mirrors BtnUp. With a next sibling, the node becomes that sibling's first child;
                ' as a last child, it moves out one level to just after its parent.
                Case TreeView1.SelectedNode.NextNode Is Nothing = False
                    '至下一同级节点头部
                    TreeView1.SelectedNode.NextNode.Nodes.Insert(0, TreeView1.SelectedNode.Clone)
                    TreeView1.SelectedNode = TreeView1.SelectedNode.NextNode.Nodes.Item(0)
                ' Parent exists because BtnDown is disabled for the last root node, the only root
                ' without a next sibling.
                Case TreeView1.SelectedNode.NextNode Is Nothing = True And TreeView1.SelectedNode.Parent.Parent Is Nothing = True
                    '该节点是最后一个二级节点，则移至第一级节点尾部
                    TreeView1.Nodes.Insert(TreeView1.SelectedNode.Parent.Index + 1, TreeView1.SelectedNode.Clone)
                    ' Inserting after the parent leaves its index unchanged, so Parent.Index + 1
                    ' is the clone; e.g. a parent at 2 and the clone at 3.
                    TreeView1.SelectedNode = TreeView1.Nodes.Item(TreeView1.SelectedNode.Parent.Index + 1)
                Case TreeView1.SelectedNode.NextNode Is Nothing = True And TreeView1.SelectedNode.Parent.Parent Is Nothing = False
                    '至下一第一级节点头部
                    TreeView1.SelectedNode.Parent.Parent.Nodes.Insert(TreeView1.SelectedNode.Parent.Index + 1, TreeView1.SelectedNode.Clone)
                    TreeView1.SelectedNode = TreeView1.SelectedNode.Parent.Parent.Nodes.Item(TreeView1.SelectedNode.Parent.Index + 1)
            End Select
            TreeView1.SelectedNode.ExpandAll()
            ' Save then records the new parent and positions for the moved subtree and its former
            ' siblings.
            OldNode.Remove()
            Call Save()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub TreeView1_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
        Try
            BtnDown.Enabled = True
            BtnUp.Enabled = True
            ' The integer count is converted to Boolean, so any nonzero count enables the button.
            BtnModify.Enabled = TreeView1.Nodes.Count
            BtnDel.Enabled = TreeView1.Nodes.Count
            ' These are the two positions where the move handlers would have no parent to step out
            ' of.
            If e.Node Is TreeView1.Nodes.Item(0) Then BtnUp.Enabled = False
            If e.Node.NextNode Is Nothing = True And e.Node.Parent Is Nothing = True Then BtnDown.Enabled = False
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub TreeView1_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles TreeView1.ItemDrag
        Try
            If e.Button = Windows.Forms.MouseButtons.Left Then
                ' The TreeNode itself is the drag data; DragEnter and DragDrop look it up by its
                ' type name.
                DoDragDrop(e.Item, DragDropEffects.Move)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub TreeView1_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TreeView1.DragEnter
        Try
            If e.Data.GetDataPresent("System.Windows.Forms.TreeNode") Then
                e.Effect = DragDropEffects.Move
            Else
                e.Effect = DragDropEffects.None
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub TreeView1_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TreeView1.DragDrop
        Try
            If e.Data.GetDataPresent("System.Windows.Forms.TreeNode", False) Then
                ' Drop coordinates arrive in screen space and must be converted to client space
                ' before GetNodeAt.
                Dim pt As Point = CType(sender, TreeView).PointToClient(New Point(e.X, e.Y))
                Dim targetNode As TreeNode = CType(sender, TreeView).GetNodeAt(pt)
                Dim draggedNode As TreeNode = e.Data.GetData("System.Windows.Forms.TreeNode")
                If targetNode Is Nothing Then Exit Sub
                Dim p As TreeNode = targetNode
                ' Walks from the target up to the root and cancels if the dragged node is the
                ' target or one of its ancestors, since its clone would land inside the subtree
                ' that the removal discards.
                Do While Not (p Is Nothing)
                    If p Is draggedNode Then Exit Sub
                    p = p.Parent
                Loop
                ' The clone carries the whole subtree and becomes the target's last child; the
                ' original is then removed and Save records the new nesting.
                targetNode.Nodes.Add(draggedNode.Clone)
                targetNode.Expand()
                draggedNode.Remove()
                Call Save()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
