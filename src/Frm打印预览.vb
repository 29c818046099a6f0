''' <summary>
''' Print preview dialog. The caller sets PrintPreviewControl1.Document and shows it modally; its
''' PrintPage handler writes the page count into PageCount while the preview renders. 打印 (BtnOK)
''' returns DialogResult.OK, after which the caller prints.
''' </summary>
Public Class Frm打印预览

    ' The page handler fills PageCount as it renders, so the page choice follows it.
    Private Sub PageCount_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageCount.TextChanged
        Try
            If IsNumeric(PageCount.Text) AndAlso CInt(PageCount.Text) >= 1 Then 页码.Maximum = CInt(PageCount.Text)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 页码_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 页码.ValueChanged
        Try
            PrintPreviewControl1.StartPage = CInt(页码.Value) - 1
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Btn上一页_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn上一页.Click, Btn下一页.Click
        Try
            Dim p As Decimal = 页码.Value + IIf(sender Is Btn上一页, -1, 1)
            If p >= 页码.Minimum And p <= 页码.Maximum Then 页码.Value = p
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 缩放_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 缩放.ValueChanged
        Try
            PrintPreviewControl1.Zoom = CDbl(缩放.Value) / 100
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ' Rendering the preview leaves its preview controller on the document, so printing after OK
    ' would only render the pages again: the document gets a printing controller back.
    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        Try
            PrintPreviewControl1.Document.PrintController = New Printing.StandardPrintController
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Btn整页_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn整页.Click
        Try
            PrintPreviewControl1.AutoZoom = True
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
