Imports System.Data.OleDb
''' <summary>
''' Rights editor for one user, named in Text after "权限设置 - ". Each 用户权限 row (节点路径 such as
''' 全部权限\工资管理\工资公式) is a node of a checked tree; the user's own BIT column gives the tick.
''' </summary>
Public Class Frm用户权限
    Dim Cmd As OleDbCommand
    Dim Myreader As OleDbDataReader
    Dim UserName As String = ""
    ' Set while ticks are changed by code, so AfterCheck does not pass them on again.
    Dim Busy As Boolean

    Private Sub Frm用户权限_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            If Me.Text.StartsWith("权限设置 - ") Then UserName = Me.Text.Substring(Len("权限设置 - "))
            UserName = UserName.Replace("]", "")
            Busy = True
            TreeView1.Nodes.Clear()
            Cmd = New OleDbCommand("SELECT 节点路径, [" & UserName & "] FROM 用户权限", FrmLogin.SystemCon)
            Myreader = Cmd.ExecuteReader
            While Myreader.Read
                Dim Node As TreeNode = Nothing
                Dim Nodes As TreeNodeCollection = TreeView1.Nodes
                For Each Part As String In Myreader(0).ToString.Split("\"c)
                    If Part = "" Then Continue For
                    If Nodes.ContainsKey(Part) Then Node = Nodes(Part) Else Node = Nodes.Add(Part, Part)
                    Nodes = Node.Nodes
                Next
                If Not IsNothing(Node) Then
                    ' The full path is kept only on nodes that are rows of 用户权限; those are saved.
                    Node.Tag = Myreader(0).ToString
                    Node.Checked = Not IsDBNull(Myreader(1)) AndAlso CBool(Myreader(1))
                End If
            End While
            Myreader.Close()
            For Each Node As TreeNode In TreeView1.Nodes
                SetGroup(Node)
            Next
            TreeView1.ExpandAll()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Busy = False
        End Try
    End Sub

    ' A group node that is no row of its own shows ticked when everything under it is.
    Private Function SetGroup(ByVal Node As TreeNode) As Boolean
        Dim All As Boolean = True
        For Each Child As TreeNode In Node.Nodes
            If Not SetGroup(Child) Then All = False
        Next
        If IsNothing(Node.Tag) And Node.Nodes.Count > 0 Then Node.Checked = All
        Return Node.Checked
    End Function

    ' Ticking or clearing a node does the same to everything under it.
    Private Sub TreeView1_AfterCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterCheck
        If Busy Then Exit Sub
        Try
            Busy = True
            SetChildren(e.Node)
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Busy = False
        End Try
    End Sub

    Private Sub SetChildren(ByVal Node As TreeNode)
        For Each Child As TreeNode In Node.Nodes
            Child.Checked = Node.Checked
            SetChildren(Child)
        Next
    End Sub

    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        Try
            SaveNodes(TreeView1.Nodes)
            Me.DialogResult = DialogResult.OK
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub SaveNodes(ByVal Nodes As TreeNodeCollection)
        For Each Node As TreeNode In Nodes
            If Not IsNothing(Node.Tag) Then
                Cmd = New OleDbCommand("UPDATE 用户权限 SET [" & UserName & "]=? WHERE 节点路径=?", FrmLogin.SystemCon)
                Cmd.Parameters.AddWithValue("权限", Node.Checked)
                Cmd.Parameters.AddWithValue("节点路径", Node.Tag.ToString)
                Cmd.ExecuteNonQuery()
            End If
            SaveNodes(Node.Nodes)
        Next
    End Sub
End Class
