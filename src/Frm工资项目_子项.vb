' Lets the user choose a name and type for an entry. The name list is filled from the column names
' that the 列属性 table lists for 人事档案. Each change of name decides whether the type combo is
' editable and what it shows. OK closes the dialog only once both fields pass validation.
Imports System.Data.OleDb
Public Class Frm工资项目_子项
    Private Cmd As OleDbCommand
    Private Myreader As OleDbDataReader
    Friend M As Boolean
    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles BtnOK.Click
        Try
            ' The type is validated only while CmbLx is enabled, because otherwise
            ' CmbName_TextChanged has already fixed its text.
            If (CmbLx.Text = "" Or CmbLx.FindStringExact(CmbLx.Text) = -1) And CmbLx.Enabled = True Then
                MsgBox("类型不能为空或不存在！", MsgBoxStyle.Exclamation)
            ElseIf CmbName.Text = "" Then
                MsgBox("名称不能为空！", MsgBoxStyle.Exclamation)
            Else
                ' Setting DialogResult closes a modal dialog and hands OK back to the caller.
                Me.DialogResult = DialogResult.OK
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub FrmGZXM_Sub_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Cmd = New OleDbCommand("SELECT 列名 FROM 列属性 WHERE 所属窗体='人事档案' AND 列名<>'ID' ORDER BY 排序 ASC", FrmLogin.SystemCon)
            Myreader = Cmd.ExecuteReader
            While Myreader.Read
                CmbName.Items.Add(Myreader.Item("列名"))
            End While
            Myreader.Close()
            ' Runs the name rules once after loading, so the type combo matches any preset name.
            CmbName_TextChanged(sender, e)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub CmbName_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbName.Enter
        FrmMdi.ChangeControlIme(sender.Handle)
    End Sub

    Private Sub CmbName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbName.TextChanged
        Try
            ' Select Case True takes the first case that is true, so M overrides every other rule.
            ' A name not in the list enables the type combo. A listed name forces the type to
            ' 人事项目. An empty name clears the type.
            Select Case True
                Case M
                    CmbLx.Enabled = False
                Case CmbName.FindStringExact(CmbName.Text) = -1 And CmbName.Text <> ""
                    CmbLx.Enabled = True
                    ' Requires CmbLx to already hold at least one item.
                    If CmbLx.Text = "" Or CmbLx.FindStringExact(CmbLx.Text) = -1 Then CmbLx.SelectedIndex = 0
                Case CmbName.FindStringExact(CmbName.Text) <> -1 And CmbName.Text <> ""
                    CmbLx.Enabled = False
                    CmbLx.Text = "人事项目"
                Case Else
                    CmbLx.Enabled = False
                    CmbLx.Text = ""
            End Select
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
