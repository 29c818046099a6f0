''' <summary>
''' Find/replace dialog held by Frm人事报表 and Frm工资录入 (one instance each, shown again and again
''' with ShowDialog). It only holds the inputs: the owner attaches its own handlers to 查找全部,
''' 查找下一个, 全部替换 and 替换 and does the searching, so these buttons never close the dialog.
''' </summary>
Public Class Frm查找和替换

    ' The column choice only matters when the whole column is replaced.
    Private Sub R全列替换_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles R全列替换.CheckedChanged
        Try
            R列名.Enabled = R全列替换.Checked
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub BtnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnClose.Click
        Try
            If Not Me.Modal Then Me.Hide()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ' The owner keeps this instance for its whole life, so closing only hides it. A modal dialog
    ' is hidden, not disposed, by Close anyway; this covers a non-modal Show.
    Private Sub Frm查找和替换_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Not Me.Modal And e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Me.Hide()
        End If
    End Sub
End Class
