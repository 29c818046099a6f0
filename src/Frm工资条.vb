''' <summary>
''' Loads and saves the print settings held in table 工资设置 (column-name font, item font, row height,
''' row spacing) through the shared connection FrmLogin.SystemCon. Fonts are stored as text
''' "name,size,style" with Chinese style names. Fntstyle builds that style name from a dialog's
''' font, and Fontpreview parses the text back into a Font to seed the dialog. BtnOK writes all four
''' values back.
''' </summary>
Public Class Frm工资条
    Dim Cmd As OleDb.OleDbCommand
    Dim Myreader As OleDb.OleDbDataReader
    Private Sub FrmGZT_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' With no WHERE clause, several rows leave the controls showing the last row, and no
            ' rows keep the designer defaults.
            Cmd = New OleDb.OleDbCommand("SELECT 列名字体,项目字体,行高,行间距 FROM 工资设置", FrmLogin.SystemCon)
            Myreader = Cmd.ExecuteReader
            While Myreader.Read
                列名字体.Text = Myreader("列名字体")
                项目字体.Text = Myreader("项目字体")
                RowHeight.Value = Myreader("行高")
                RowSpace.Value = Myreader("行间距")
            End While
            Myreader.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' Runs after a read error so the shared reader does not stay open on the shared
            ' connection, which would block the next command on it.
            If Myreader IsNot Nothing AndAlso Not Myreader.IsClosed Then Myreader.Close()
        End Try
    End Sub
    Private Function Fontpreview(ByVal a As String) As Font
        Try
            Dim Arr() As String
            Dim ab As FontStyle
            ' Expects "name,size,style", e.g. "Arial,10.5,粗体" gives Arial 10.5pt Bold; fewer than
            ' three parts throws and returns Nothing.
            Arr = a.Split(","c)
            ' An unmatched style leaves ab at 0, which is FontStyle.Regular.
            Select Case Arr(2)
                Case "常规"
                    ab = FontStyle.Regular
                Case "斜体"
                    ab = FontStyle.Italic
                Case "粗体"
                    ab = FontStyle.Bold
                Case "粗斜体"
                    ab = FontStyle.Bold Or FontStyle.Italic
            End Select
            Fontpreview = New Font(Arr(0), CSng(Arr(1)), ab)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function
    Private Function Fntstyle(ByVal a As String) As String
        Try
            ' Other styles, such as Underline, return Nothing, so the saved text ends with a bare
            ' comma.
            Select Case a
                Case "Regular"
                    Fntstyle = "常规"
                Case "Italic"
                    Fntstyle = "斜体"
                Case "Bold"
                    Fntstyle = "粗体"
                Case "Bold, Italic"
                    Fntstyle = "粗斜体"
            End Select
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function

    Private Sub 列名字体_ModalButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 列名字体.ModalButtonClick
        Try
            Dim aa As New FontDialog
            aa.Font = Fontpreview(列名字体.Text)
            If aa.ShowDialog = Windows.Forms.DialogResult.OK Then
                列名字体.Text = aa.Font.Name & "," & aa.Font.Size & "," & Fntstyle(aa.Font.Style.ToString)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 项目字体_ModalButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 项目字体.ModalButtonClick
        Try
            Dim aa As New FontDialog
            aa.Font = Fontpreview(项目字体.Text)
            If aa.ShowDialog = Windows.Forms.DialogResult.OK Then
                项目字体.Text = aa.Font.Name & "," & aa.Font.Size & "," & Fntstyle(aa.Font.Style.ToString)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        Try
            ' OleDb binds ? placeholders by position, so the parameters must be added in SET
            ' order; no WHERE means every row is updated.
            Cmd = New OleDb.OleDbCommand("UPDATE 工资设置 SET  列名字体=?,项目字体=?,行高=?,行间距=?", FrmLogin.SystemCon)
            Cmd.Parameters.AddWithValue("@列名字体", 列名字体.Text)
            Cmd.Parameters.AddWithValue("@项目字体", 项目字体.Text)
            Cmd.Parameters.AddWithValue("@行高", RowHeight.Value)
            Cmd.Parameters.AddWithValue("@行间距", RowSpace.Value)
            Cmd.ExecuteNonQuery()
            ' Skipped on error, so the form stays open.
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
