' Lists the user names from table 用户管理 in TreeView1 over the connection FrmLogin.SystemCon, and
' lets an operator add, modify or delete users and open permissions for the selected one. Add and
' modify show Frm用户管理_子项 as a dialog. On OK, the entered name goes into ActUser and FrmUser_Load
' runs again, which rebuilds the list and reselects that user. Deleting removes the user's row and
' drops the column of the same name from 用户权限. The modify and delete buttons follow the selection
' and stay off for 系统管理员.
Imports C1.Win.C1FlexGrid
Imports System.Data.OleDb
Imports System.Data.SqlClient

Imports C1.Util.Win
Imports C1.Win.C1Chart
Public Class Frm用户管理
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    ''' <summary>
    ''' Shared by every handler, and replaced on each query.
    ''' </summary>
    Dim cmd As OleDbCommand
    Dim Myreader As OleDbDataReader
    ''' <summary>
    ''' Name that FrmUser_Load selects after it rebuilds the list.
    ''' </summary>
    Friend ActUser As String

    Private Sub btnlimit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnLimit.Click
        Try
            Dim frm As New Frm用户权限
            ' With no node selected this throws, and the Catch shows the message.
            frm.Text = "权限设置 - " + TreeView1.SelectedNode.Text
            frm.ShowDialog()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub FrmUser_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Clearing first keeps a reload from duplicating nodes.
            TreeView1.Nodes.Clear()

            cmd = New OleDbCommand("SELECT 用户名称 FROM 用户管理", FrmLogin.SystemCon)
            Myreader = cmd.ExecuteReader()
            While Myreader.Read
                ' The name is both the key and the text, so the Find call below can match it by
                ' key.
                TreeView1.Nodes.Add(CStr(Myreader.Item("用户名称")), CStr(Myreader.Item("用户名称")))
            End While
            ' The reader must be closed before the connection can run another command.
            Myreader.Close()

            ' A node is selected only when exactly one key matches, so a missing or duplicated
            ' name leaves nothing selected.
            If TreeView1.Nodes.Find(ActUser, True).Length = 1 Then TreeView1.SelectedNode = TreeView1.Nodes.Find(ActUser, True)(0)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub btnadd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAdd.Click
        Try
            Dim frm As New Frm用户管理_子项
            frm.Text = "新增用户"
            If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                ActUser = frm.Txtname.Text
                FrmUser_Load(sender, e)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub btnmodify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnModify.Click
        Try
            ' These are turned back on by TreeView1_AfterSelect when the reload selects a node.
            BtnModify.Enabled = False
            BtnDel.Enabled = False

            Dim frm As New Frm用户管理_子项
            frm.Text = "修改用户 - " + TreeView1.SelectedNode.Text
            frm.lblusername.Text = "用户名称："
            ' The password fields are locked in modify mode.
            frm.Txtnewpsw.Enabled = False
            frm.Txtconfirmpsw.Enabled = False
            If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                ActUser = frm.Txtname.Text
                FrmUser_Load(sender, e)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub TreeView1_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
        Try
            BtnModify.Enabled = True
            BtnDel.Enabled = True

            ' The 系统管理员 account can be neither modified nor deleted.
            If TreeView1.SelectedNode.Text = "系统管理员" Then
                BtnDel.Enabled = False
                BtnModify.Enabled = False
            Else
                BtnDel.Enabled = True
                BtnModify.Enabled = True
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub btndel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDel.Click
        Try
            If MsgBox("确定删除用户""" + TreeView1.SelectedNode.Text + """吗？", MsgBoxStyle.Question Or MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
                ' OleDb binds the ? parameter by position, so the name passed to AddWithValue is
                ' only a label.
                cmd = New OleDbCommand("DELETE * FROM 用户管理 WHERE 用户名称=?", FrmLogin.SystemCon)
                cmd.Parameters.AddWithValue("@用户名称", TreeView1.SelectedNode.Text)
                cmd.ExecuteNonQuery()

                ' Each user has a column named after them in 用户权限. The brackets let the name
                ' contain spaces.
                cmd = New OleDbCommand("ALTER TABLE 用户权限 DROP [" + TreeView1.SelectedNode.Text + "]", FrmLogin.SystemCon)
                cmd.ExecuteNonQuery()

                TreeView1.SelectedNode.Remove()
            End If

            ' The buttons are turned off whether the delete was confirmed or cancelled.
            BtnModify.Enabled = False
            BtnDel.Enabled = False
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
