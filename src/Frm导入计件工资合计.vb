' Lets the user choose which numeric pay item is linked to the piece-rate wage total. Load fills
' the list and preselects the saved choice, and OK writes it back. Both use the shared
' FrmLogin.SystemCon connection, which must already be open.
Imports System.Data.OleDb
Public Class Frm导入计件工资合计
    Dim Cmd As OleDbCommand
    Dim Myreader As OleDbDataReader
    Private Sub Frm关联计件工资_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Cmd = New OleDbCommand("SELECT 列名 FROM 工资项目 WHERE (数据类型='整数' OR 数据类型='实数') ORDER BY 排序 ASC", FrmLogin.SystemCon)
            Myreader = Cmd.ExecuteReader
            Do While Myreader.Read
                Me.ComboBox1.Items.Add(Myreader("列名"))
            Loop
            Myreader.Close()
            Cmd = New OleDbCommand("SELECT 关联计件工资合计 FROM 工资设置", FrmLogin.SystemCon)
            If Not IsDBNull(Cmd.ExecuteScalar) Then ComboBox1.Text = Cmd.ExecuteScalar
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        Try
            ' With no WHERE clause, every row of 工资设置 receives the chosen column name.
            Cmd = New OleDbCommand("UPDATE 工资设置 SET 关联计件工资合计=?", FrmLogin.SystemCon)
            ' OleDb binds parameters by position, so the "?" name is ignored.
            Cmd.Parameters.AddWithValue("?", ComboBox1.Text)
            Cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub
End Class
