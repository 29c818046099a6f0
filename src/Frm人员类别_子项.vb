''' <summary>
''' Name-entry dialog: OK closes it with DialogResult.OK only when the combo box text is non-empty,
''' and entering the combo box has FrmMdi switch that control's input method.
''' </summary>
Public Class Frm人员类别_子项

    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        Try
            ' Empty text shows a warning and leaves DialogResult unset, so the dialog stays open.
            If CmbName.Text = "" Then
                MsgBox("名称不能为空！", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub CmbName_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbName.Enter
        Try
            FrmMdi.ChangeControlIme(sender.Handle)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
