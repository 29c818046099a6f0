Imports System.Data.OleDb
Imports System.Text.RegularExpressions
''' <summary>
''' Formula editor. Text "工资公式" (the designer default) edits 工资设置.工资公式 with the 工资项目
''' names; Text "人事项目公式" edits 账套设置.人事项目公式 with the 人事档案 columns of 列属性. The text
''' is VBScript, one assignment a line as [列名]=表达式, lines joined by vbLf as the consumers split it.
''' </summary>
Public Class Frm工资公式
    Dim Cmd As OleDbCommand
    Dim Myreader As OleDbDataReader

    Private Sub Frm工资公式_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            If Me.Text = "人事项目公式" Then
                Cmd = New OleDbCommand("SELECT 人事项目公式 FROM 账套设置", FrmLogin.SystemCon)
            Else
                Cmd = New OleDbCommand("SELECT 工资公式 FROM 工资设置", FrmLogin.SystemCon)
            End If
            Dim Formula As Object = Cmd.ExecuteScalar
            If IsNothing(Formula) OrElse IsDBNull(Formula) Then Formula = ""
            公式内容.Text = CStr(Formula).Replace(vbCrLf, vbLf)

            项目列表.Items.Clear()
            If Me.Text = "人事项目公式" Then
                Cmd = New OleDbCommand("SELECT 列名 FROM 列属性 WHERE 所属窗体=? ORDER BY 排序", FrmLogin.SystemCon)
                Cmd.Parameters.AddWithValue("所属窗体", "人事档案")
            Else
                Cmd = New OleDbCommand("SELECT 列名 FROM 工资项目 ORDER BY 排序", FrmLogin.SystemCon)
            End If
            Myreader = Cmd.ExecuteReader
            While Myreader.Read
                项目列表.Items.Add(Myreader("列名").ToString)
            End While
            Myreader.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 项目列表_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles 项目列表.DoubleClick
        Try
            If Not IsNothing(项目列表.SelectedItem) Then
                公式内容.SelectedText = "[" & 项目列表.SelectedItem.ToString & "]"
                公式内容.Focus()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        Try
            ' Lines are joined by vbLf, and an assignment line starts with its bracket and has no
            ' space before "=", because the consumers find the target as line.Substring(1, IndexOf("=")-2).
            Dim Formula As String = 公式内容.Text.Replace(vbCrLf, vbLf).Replace(vbCr, vbLf)
            Formula = Regex.Replace(Formula, "^[ \t]*(\[[^\]\n]+\])[ \t]*=", "$1=", RegexOptions.Multiline)
            If Me.Text = "人事项目公式" Then
                Cmd = New OleDbCommand("UPDATE 账套设置 SET 人事项目公式=?", FrmLogin.SystemCon)
            Else
                Cmd = New OleDbCommand("UPDATE 工资设置 SET 工资公式=?", FrmLogin.SystemCon)
            End If
            Cmd.Parameters.AddWithValue("公式", Formula)
            Cmd.ExecuteNonQuery()
            Me.DialogResult = DialogResult.OK
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
