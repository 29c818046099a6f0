' Manages a personal-information form's tabs, toolbar commands and grids. On a tab change, pending
' edits are saved through SaveFlex when HasChange is set, and then AddFlex loads the newly
' selected tab by its caption. For the staff-record report, each tab is loaded the same way and
' the first control of every page is passed to a Frm档案表 dialog. Each handler shows any exception
' in a message box instead of letting it propagate.
Partial Public Class Frm个人信息
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        Try
            If TabControl1.TabPages.Count > 0 Then
                ' Pending edits are saved before the next tab is loaded.
                If HasChange Then
                    SaveFlex()
                End If
                AddFlex(TabControl1.SelectedTab.Text)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 关闭_Click(ByVal sender As Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 关闭.Click
        Me.Close()
    End Sub

    Private Sub 取消_Click(ByVal sender As Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 取消.Click
        ' Cancel reruns the form's load handler, passing the click arguments through as its
        ' EventArgs.
        FrmGRXX_Load(sender, e)
    End Sub

    Private Sub C1FlexGrid_EnterCell(ByVal sender As Object, ByVal e As System.EventArgs) Handles C1FlexGrid3.EnterCell, C1FlexGrid5.EnterCell, C1FlexGrid6.EnterCell, C1FlexGrid7.EnterCell, C1FlexGrid8.EnterCell, C1FlexGrid9.EnterCell, C1FlexGrid10.EnterCell, C1FlexGrid11.EnterCell, C1FlexGrid4.EnterCell
        Try
            ' The sender is typed Object, so Handle is resolved late-bound at run time.
            FrmMdi.ChangeControlIme(sender.Handle)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub C1FlexGrid1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles C1FlexGrid1.LostFocus
        Try
            基础资料.Enabled = False
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 生成职员档案表_Click(ByVal sender As Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 生成职员档案表.Click
        Dim f As Frm档案表
        Dim i As Short
        Try
            If MsgBox("生成职员档案表需较长时间,是否继续？", MsgBoxStyle.Information + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                f = New Frm档案表
                ' The loop fills the dialog's F array by tab index, from last to first. For
                ' example, three tabs fill F(2), F(1), then F(0).
                For i = TabControl1.TabCount - 1 To 0 Step -1
                    AddFlex(TabControl1.TabPages(i).Text)
                    f.F(i) = TabControl1.TabPages(i).Controls.Item(0)
                Next
                f.ShowDialog()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
