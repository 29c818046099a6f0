Imports System.Data.OleDb
Public Class Frm人事提醒_子项
    ''' <summary>
    ''' Zero means a new reminder is being created, and any other value is the ID of an existing
    ''' 人事提醒 row to edit; the caller sets it before the form loads.
    ''' </summary>
    Friend ID As Integer
    Dim Cmd As OleDbCommand
    Dim Myreader As OleDbDataReader
    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        Try
            If ItemName.Text = "" Then
                MsgBox("提醒项目名称不能为空！", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            If ItemFormual.Text = "" Then
                MsgBox("提醒项目公式不能为空！", MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            ' Checks the formula by running it as the WHERE clause of a count over 人事档案. If the
            ' formula is not valid SQL, this throws, the catch shows the error, and nothing is
            ' saved.
            Cmd = New OleDbCommand("SELECT COUNT(ID) AS 人数 FROM 人事档案 WHERE " & ItemFormual.Text, FrmLogin.SystemCon)
            Cmd.ExecuteNonQuery()

            ' The same validated fields either insert a new row or update the row whose ID was
            ' given.
            If ID = 0 Then
                Cmd = New OleDbCommand("INSERT INTO 人事提醒(名称,公式) VALUES (?,?)", FrmLogin.SystemCon)
            Else
                Cmd = New OleDbCommand("UPDATE 人事提醒 SET 名称=?,公式=? WHERE ID=" & ID.ToString, FrmLogin.SystemCon)
            End If
            ' OleDb binds parameters by position to the ? marks, so these must be added in the
            ' order 名称 then 公式; the names themselves are not used for matching.
            Cmd.Parameters.AddWithValue("@名称", ItemName.Text)
            Cmd.Parameters.AddWithValue("@公式", ItemFormual.Text)
            Cmd.ExecuteNonQuery()

            ' Setting DialogResult closes the modal form and tells the caller that the save
            ' succeeded.
            Me.DialogResult = DialogResult.OK
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    Private Sub Frm人事提醒_子项_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            If Not ID = 0 Then
                Cmd = New OleDbCommand("SELECT 名称,公式 FROM 人事提醒 WHERE ID=" & ID.ToString, FrmLogin.SystemCon)
                Myreader = Cmd.ExecuteReader
                ' If no row matches, both boxes stay empty; if several match, the last row read
                ' wins.
                While Myreader.Read
                    ItemName.Text = Myreader("名称")
                    ItemFormual.Text = Myreader("公式")
                End While
                ' Closing the reader frees the shared FrmLogin.SystemCon connection for the
                ' commands that run later.
                Myreader.Close()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub
    Private Sub Menu_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 导入.Click, 撤消.Click, 重复.Click, 剪切.Click, 复制.Click, 粘贴.Click, 导出.Click
        Try
            ' Menu items are told apart by their displayed text, so renaming a caption means
            ' changing its Case here too.
            Select Case e.CallerLink.Text
                Case "撤消"
                    If ItemFormual.CanUndo Then ItemFormual.Undo()
                Case "导出"
                    Dim saveDlg As New SaveFileDialog
                    saveDlg.DefaultExt = "*.rtf"
                    saveDlg.Filter = "RTF Files|*.rtf"
                    saveDlg.FileName = "工资公式"
                    saveDlg.RestoreDirectory = True
                    If saveDlg.ShowDialog = DialogResult.OK And saveDlg.FileName.Length > 0 Then
                        ' The formula is written and read back as plain text.
                        ItemFormual.SaveFile(saveDlg.FileName, RichTextBoxStreamType.PlainText)
                        MsgBox("导出公式成功！", MsgBoxStyle.Information)
                    End If
                Case "导入"
                    Dim openDlg As New OpenFileDialog
                    openDlg.DefaultExt = "*.rtf"
                    openDlg.Filter = "RTF Files|*.rtf"
                    openDlg.RestoreDirectory = True
                    If openDlg.ShowDialog = DialogResult.OK And openDlg.FileName.Length > 0 Then
                        ItemFormual.LoadFile(openDlg.FileName, RichTextBoxStreamType.PlainText)
                        MsgBox("导入公式成功！", MsgBoxStyle.Information)
                    End If
                Case "复制"
                    If ItemFormual.SelectionLength > 0 Then ItemFormual.Copy()
                Case "剪切"
                    If Not ItemFormual.SelectedText = "" Then ItemFormual.Cut()
                Case "粘贴"
                    ' Pastes only when the clipboard holds text.
                    If Clipboard.GetDataObject.GetDataPresent(DataFormats.Text) Then ItemFormual.Paste()
                Case "重复"
                    If ItemFormual.CanRedo Then ItemFormual.Redo()
            End Select
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub MyEnter_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ItemName.Enter, ItemFormual.Enter
        Try
            ' Passes the focused box's window handle, resolved late-bound from sender, to
            ' FrmMdi.ChangeControlIme.
            FrmMdi.ChangeControlIme(sender.Handle)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
