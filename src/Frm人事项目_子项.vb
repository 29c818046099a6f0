''' <summary>
''' When CmbName gets focus, its window handle is passed to FrmMdi.ChangeControlIme, and any
''' exception's message appears in a message box.
''' </summary>
Public Class Frm人事项目_子项

    Private Sub CmbName_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbName.Enter
        Try
            FrmMdi.ChangeControlIme(CType(sender.Handle, IntPtr))
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
