' Edits the settings of an account set, and the form caption chooses the mode. When the caption is
' "账套设置", the form loads the settings row through the shared FrmLogin.SystemCon and saves it back
' with an UPDATE. Otherwise the form fills in defaults for a new account set. On OK it copies the
' open database file to CreatAcc, empties a fixed list of tables in the copy and writes the
' settings there. A successful save sets DialogResult to OK, and any failure is shown in a message
' box.
Imports C1.Win.C1Input
Imports System.Data.OleDb

Public Class Frm账套设置
    Dim cmd As OleDbCommand '数据库命令变量
    Dim Myreader As OleDbDataReader  '读数据库命令
    Friend CreatAcc As String
    ''' <summary>
    ''' In edit mode every row read overwrites the controls, so the last row wins. In create mode
    ''' the backup path becomes the first drive from GetLogicalDrives whose type code is 3 and that
    ''' is not "C:\". If no drive matches, the path keeps its designer value.
    ''' </summary>
    Private Sub Frm账套设置_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            If Me.Text = "账套设置" Then
                cmd = New OleDbCommand("SELECT * FROM 账套设置", FrmLogin.SystemCon)
                Myreader = cmd.ExecuteReader
                While Myreader.Read
                    单位名称.Text = Myreader.Item("单位名称")
                    启用期间.Value = Myreader.Item("启用期间")
                    当前期间.Value = Myreader.Item("当前期间")
                    结账前备份.Checked = Myreader.Item("结账前备份")
                    备份计划间隔.Value = Myreader.Item("备份周期")
                    退出提醒备份.Checked = Myreader.Item("退出提醒备份")
                    备份路径.Text = Myreader.Item("备份路径")
                End While
                Myreader.Close()
            Else
                启用期间.Enabled = True
                启用期间.Value = Date.Today
                当前期间.Value = Date.Today
                备份计划间隔.Value = 30
                Dim Alldrivers() As String = System.IO.Directory.GetLogicalDrives()
                Dim getstr As String
                For i As Int32 = 0 To Alldrivers.Length - 1
                    getstr = Alldrivers(i)
                    If CStr(My.Computer.FileSystem.GetDriveInfo(getstr).DriveType) = 3 And getstr <> "C:\" Then
                        备份路径.Text = getstr
                        Exit For
                    End If
                Next
            End If
        Catch ex As Exception
            ' Closes the reader left open by a failed read so that the shared connection can run
            ' later commands.
            If Myreader IsNot Nothing AndAlso Not Myreader.IsClosed Then Myreader.Close()
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub 备份路径_ModalButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 备份路径.ModalButtonClick
        Try
            Dim dlg As New FolderBrowserDialog
            dlg.Description = "选择备份路径"
            ' The dialog opens at the current path, and Cancel leaves the text unchanged.
            dlg.SelectedPath = 备份路径.Text
            If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
                备份路径.Text = dlg.SelectedPath
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        Try
            ' An empty unit name stops the save before any database or file change.
            If 单位名称.Text = "" Then
                MsgBox("单位名称不能为空！", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            If Me.Text = "账套设置" Then
                ' OleDb binds the ? placeholders by position, so the AddWithValue calls must stay
                ' in placeholder order. The numeric and boolean values are concatenated into the
                ' SQL text. With no WHERE clause, every row is updated.
                cmd = New OleDbCommand("UPDATE 账套设置 SET 单位名称=?, 备份周期=" & 备份计划间隔.Value.ToString & ", 备份路径=?,退出提醒备份=" & 退出提醒备份.Checked.ToString & ",结账前备份=" & 结账前备份.Checked.ToString, FrmLogin.SystemCon)
                cmd.Parameters.AddWithValue("@单位名称", 单位名称.Text)
                cmd.Parameters.AddWithValue("@备份路径", 备份路径.Text)
                cmd.ExecuteNonQuery()
            Else
                ' Overwrites any existing file at CreatAcc, so the copy starts with all the data
                ' and the settings table of the current database.
                My.Computer.FileSystem.CopyFile(FrmLogin.SystemCon.DataSource, CreatAcc, True)
                Dim temcon As OleDbConnection = New OleDbConnection("jet oledb:database password='<DATABASE_PASSWORD>';data Source='" & CreatAcc & "';Provider=" & "'Microsoft.Jet.OLEDB.4.0';")
                temcon.Open()
                ' Each semicolon-separated name is emptied in the copy. If a name fails, the
                ' exception stops the loop and leaves the copy only partly cleared.
                Dim strsql As String = "部门;产品;待聘岗位;个人经历;工价;工序;工资表;过滤方案;合同管理;计件工资;考评管理;年龄工龄分析;排序;培训管理;人才储备;人事档案;人员变动;人员奖惩;社会关系;物品管理;现金面额;招聘计划;招聘面试;证照管理;职称评定"
                Dim striass() As String = strsql.Split(CType(";", Char))
                Dim strtable As String
                For i As Integer = 0 To striass.Length - 1
                    strtable = striass(i)
                    cmd = New OleDbCommand("DELETE * FROM " & strtable, temcon)
                    cmd.ExecuteNonQuery()
                Next
                ' The period dates are written as the pickers' displayed text inside quotes.
                cmd = New OleDbCommand("UPDATE 账套设置 SET 单位名称=?, 启用期间='" & 启用期间.Text.ToString & "',当前期间='" & 当前期间.Text.ToString & "', 备份周期=" & 备份计划间隔.Value.ToString & ", 备份路径=?,退出提醒备份=" & 退出提醒备份.Checked.ToString & ",结账前备份=" & 结账前备份.Checked.ToString, temcon)
                cmd.Parameters.AddWithValue("@单位名称", 单位名称.Text)
                cmd.Parameters.AddWithValue("@备份路径", 备份路径.Text)
                cmd.ExecuteNonQuery()
                temcon.Close()
            End If

            ' Reached only after the save succeeds, and it closes the modal form with OK.
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub
    Private Sub 单位名称_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles 单位名称.Enter
        Try
            FrmMdi.ChangeControlIme(sender.Handle)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Makes the current period follow the start period whenever the start period changes.
    ''' </summary>
    Private Sub 启用期间_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 启用期间.ValueChanged
        当前期间.Value = 启用期间.Value
    End Sub

End Class
