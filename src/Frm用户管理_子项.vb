Imports System.Data.OleDb
Public Class Frm用户管理_子项
    Dim cmd As OleDbCommand
    Dim Myreader As OleDbDataReader

    ''' <summary>
    ''' Doubles each single quote so the value can sit inside a single-quoted SQL literal; for
    ''' example, O'Neil becomes O''Neil.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        Return value.Replace("'", "''")
    End Function

    Private Function QuoteName(ByVal name As String) As String
        ' Wraps a user name in square brackets so it can be used as a column name, doubling any
        ' closing bracket; for example, a]b becomes [a]]b].
        Return "[" & name.Replace("]", "]]") & "]"
    End Function

    Private Sub Txtnewpsw_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txtnewpsw.TextChanged
        Try
            ' Text shorter than five characters always shows only the red L indicator, whatever
            ' characters it contains.
            If Len(Txtnewpsw.Text) >= 5 Then
                Dim hasDigit As Boolean = False, hasLetter As Boolean = False, hasOther As Boolean = False
                ' Sorts each character into ASCII digit, ASCII letter, or other, so any non-ASCII
                ' letter counts as other.
                For i As Int16 = 0 To Len(Txtnewpsw.Text) - 1
                    Dim ascCode As Integer = Asc(Txtnewpsw.Text.Substring(i, 1))
                    If ascCode >= 48 AndAlso ascCode <= 57 Then
                        hasDigit = True
                    ElseIf (ascCode >= 65 AndAlso ascCode <= 90) OrElse (ascCode >= 97 AndAlso ascCode <= 122) Then
                        hasLetter = True
                    Else
                        hasOther = True
                    End If
                Next
                ' Counts how many of the three kinds appear; for example, abc12 gives 2, so only M
                ' turns yellow, and abc1! gives 3, so H turns green.
                Dim kinds As Integer = If(hasDigit, 1, 0) + If(hasLetter, 1, 0) + If(hasOther, 1, 0)
                L.BackColor = If(kinds <= 1, Color.Red, Color.Transparent)
                M.BackColor = If(kinds = 2, Color.Yellow, Color.Transparent)
                H.BackColor = If(kinds >= 3, Color.Green, Color.Transparent)
            Else
                L.BackColor = Color.Red
                M.BackColor = Color.Transparent
                H.BackColor = Color.Transparent
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub btnok_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        Try
            If Txtnewpsw.Text = Txtconfirmpsw.Text Then
                ' The label text selects the mode: when it reads 用户名称：, the form adds or renames a
                ' user; otherwise it changes the password.
                If lblusername.Text = "用户名称：" Then
                    If Txtname.Text = "" Then
                        MsgBox("用户名不能为空！", MsgBoxStyle.Exclamation)
                        Exit Sub
                    Else
                        If Me.Text = "新增用户" Then
                            ' The name must not already exist before the new row is inserted.
                            cmd = New OleDbCommand("SELECT 用户名称 FROM 用户管理 WHERE 用户名称='" & SqlText(Txtname.Text) & "'", FrmLogin.SystemCon)
                            If IsNothing(cmd.ExecuteScalar) = False Then
                                MsgBox("用户" & ControlChars.Quote & Txtname.Text & ControlChars.Quote & "已经存在！", MsgBoxStyle.Exclamation)
                                Return
                            Else
                                cmd = New OleDbCommand("INSERT INTO 用户管理(用户名称,用户密码) VALUES ('" & SqlText(Txtname.Text) & "','" & SqlText(Txtnewpsw.Text) & "')", FrmLogin.SystemCon)
                                cmd.ExecuteNonQuery()
                                ' Each user also owns a BIT column in 用户权限 named after them, which
                                ' defaults to TRUE for every existing row.
                                cmd = New OleDbCommand("ALTER TABLE 用户权限 ADD COLUMN " & QuoteName(Txtname.Text) & " BIT DEFAULT TRUE", FrmLogin.SystemCon)
                                cmd.ExecuteNonQuery()
                            End If
                        Else
                            ' Everything after the first seven characters of the caption is taken
                            ' as the current user name, and that name is excluded so keeping it
                            ' unchanged is not reported as a duplicate.
                            cmd = New OleDbCommand("SELECT 用户名称 FROM 用户管理 WHERE 用户名称='" & SqlText(Txtname.Text) & "' AND 用户名称<>'" & SqlText(Me.Text.Substring(7, Len(Me.Text) - 7)) & "'", FrmLogin.SystemCon)
                            If IsNothing(cmd.ExecuteScalar) = False Then
                                MsgBox("用户" & ControlChars.Quote & Txtname.Text & ControlChars.Quote & "已经存在！", MsgBoxStyle.Exclamation)
                                Return
                            Else
                                ' A rename runs four steps in order: add the new column, copy the
                                ' old column's values into it, rename the row, then drop the old
                                ' column. Copying before the drop keeps the permissions.
                                If Txtname.Text <> Me.Text.Substring(7, Len(Me.Text) - 7) Then
                                    cmd = New OleDbCommand("ALTER TABLE 用户权限 ADD COLUMN " & QuoteName(Txtname.Text) & " BIT DEFAULT TRUE", FrmLogin.SystemCon)
                                    cmd.ExecuteNonQuery()
                                    cmd = New OleDbCommand("UPDATE 用户权限 SET " & QuoteName(Txtname.Text) & "=" & QuoteName(Me.Text.Substring(7, Len(Me.Text) - 7)), FrmLogin.SystemCon)
                                    cmd.ExecuteNonQuery()
                                    cmd = New OleDbCommand("UPDATE 用户管理 SET 用户名称='" & SqlText(Txtname.Text) & "' WHERE 用户名称='" & SqlText(Me.Text.Substring(7, Len(Me.Text) - 7)) & "'", FrmLogin.SystemCon)
                                    cmd.ExecuteNonQuery()
                                    cmd = New OleDbCommand("ALTER TABLE 用户权限 DROP " & QuoteName(Me.Text.Substring(7, Len(Me.Text) - 7)), FrmLogin.SystemCon)
                                    cmd.ExecuteNonQuery()
                                End If
                            End If
                        End If
                        ' OK is set only after the add or rename path finishes without an
                        ' exception, and also when the name is unchanged and nothing is executed;
                        ' any exception instead shows its message and leaves the form open.
                        Me.DialogResult = System.Windows.Forms.DialogResult.OK

                    End If
                Else
                    cmd = New OleDbCommand("SELECT 用户密码 FROM 用户管理 WHERE 用户名称='" & SqlText(Me.Text.Substring(7, Len(Me.Text) - 7)) & "'", FrmLogin.SystemCon)
                    ' In this mode, Txtname's text is compared with the stored password after the
                    ' stored bytes are decoded as UTF-16, and the new password is written only if
                    ' they match.
                    If Txtname.Text = System.Text.Encoding.Unicode.GetString(cmd.ExecuteScalar) Then
                        Dim cmd As New OleDbCommand("UPDATE 用户管理 SET 用户密码='" & SqlText(Txtnewpsw.Text) & "' WHERE 用户名称='" & SqlText(Me.Text.Substring(7, Len(Me.Text) - 7)) & "'", FrmLogin.SystemCon)
                        cmd.ExecuteNonQuery()
                        MsgBox("修改密码成功！", MsgBoxStyle.Information)
                        Me.Close()
                    Else
                        MsgBox("旧密码错误！", MsgBoxStyle.Exclamation)
                    End If
                End If
            Else
                MsgBox("新密码与确认密码不符！", MsgBoxStyle.Exclamation)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Runs when any of the three text boxes gets focus, passing that box's window handle to
    ''' FrmMdi.ChangeControlIme.
    ''' </summary>
    Private Sub Txtconfirmpsw_enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txtname.Enter, Txtnewpsw.Enter, Txtconfirmpsw.Enter
        Try
            FrmMdi.ChangeControlIme(sender.Handle)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
