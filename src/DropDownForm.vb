Imports System.Data.OleDb

''' <summary>
''' 部门/产品/工序的下拉选择树。C1DropDownControl 按类名 Application.ProductName & ".DropDownForm" 创建它；
''' Me.Text 是表名(默认 部门)，列为 Me.Text & "代码"、Me.Text & "名称"、上级代码(根为'')、节点位置。
''' 选中的节点名称(名称列)写回下拉框的 Value/Text。
''' </summary>
Public Class DropDownForm
    Dim DSTree As DataSet

    '每次下拉时按 Me.Text 指定的表重建树，并选中下拉框里的当前名称
    Private Sub DropDownForm_Open(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Open
        Try
            Dim DA As New OleDbDataAdapter()
            DSTree = New DataSet()
            DA.SelectCommand = New OleDbCommand("SELECT * FROM " & Me.Text & " ORDER BY 节点位置", FrmLogin.SystemCon)
            DA.Fill(DSTree)
            TreeView1.Nodes.Clear()
            Call AddTree("", Nothing)
            TreeView1.ExpandAll()
            If OwnerControl IsNot Nothing AndAlso OwnerControl.Text <> "" Then
                Dim Found() As TreeNode = TreeView1.Nodes.Find(OwnerControl.Text, True)
                If Found.Length > 0 Then TreeView1.SelectedNode = Found(0)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    '递归创建树：节点的 Name 和 Text 都是名称
    Private Sub AddTree(ByVal ParentID As String, ByVal pNode As TreeNode)
        Dim DV As New DataView(DSTree.Tables(0))
        DV.RowFilter = "上级代码 ='" & Replace(ParentID, "'", "''") & "'"
        For Each dr As DataRowView In DV
            Dim 名称 As String = dr(Me.Text & "名称").ToString
            Dim ptNode As TreeNode
            If pNode Is Nothing Then
                ptNode = TreeView1.Nodes.Add(名称, 名称)
            Else
                ptNode = pNode.Nodes.Add(名称, 名称)
            End If
            Call AddTree(dr(Me.Text & "代码").ToString, ptNode)
        Next
    End Sub

    '单击节点文字或按回车即选中，Esc 取消
    Private Sub TreeView1_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView1.NodeMouseClick
        If e.Button = MouseButtons.Left AndAlso e.Node.Bounds.Contains(e.Location) Then CloseDropDown(e.Node.Text)
    End Sub

    Private Sub TreeView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TreeView1.KeyDown
        If e.KeyCode = Keys.Enter AndAlso TreeView1.SelectedNode IsNot Nothing Then
            CloseDropDown(TreeView1.SelectedNode.Text)
        ElseIf e.KeyCode = Keys.Escape Then
            CloseDropDown(Nothing)
        End If
    End Sub
End Class
