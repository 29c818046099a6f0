''' <summary>
''' About box (menu 关于…). The title is the one the main window shows, the text before " - " in
''' the MDI window's caption; web address and numbers as in FrmMain.
''' </summary>
Public Class FrmAbout

    Private Sub FrmAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            For Each Frm As Form In Application.OpenForms
                If Frm.IsMdiContainer And Frm.Text <> "" Then 标题.Text = Frm.Text.Split(New String() {" - "}, StringSplitOptions.None)(0)
            Next
            Me.Text = "关于 " & 标题.Text
            版本.Text = "版本 " & Application.ProductVersion
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 网址_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles 网址.LinkClicked
        Try
            System.Diagnostics.Process.Start(网址.Text)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
