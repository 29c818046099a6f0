''' <summary>
''' Closes this import-data report form when Cancel is clicked.
''' </summary>
Public Class Frm导入数据报告

    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        Me.Close()
    End Sub
End Class
