' Fills the grid with the 计划编号, name, method and dates of every 招聘计划 row whose 完成计划 is FALSE, then
' closes with OK when the grid is double-clicked.
Imports System.Data.OleDb
Public Class Frm选择招聘计划
    Dim Cmd As OleDbCommand
    Dim Myreader As OleDbDataReader

    Private Sub Frm选择招聘计划_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' ExecuteReader needs the shared FrmLogin.SystemCon connection already open, or the
            ' Catch shows the error.
            Cmd = New OleDbCommand("SELECT 计划编号,计划名称,招聘方式,开始日期,完成日期 FROM 招聘计划 WHERE 完成计划=FALSE", My.Forms.FrmLogin.SystemCon)
            Myreader = Cmd.ExecuteReader
            Do While Myreader.Read
                ' Raising Rows.Count appends one empty row, which the next lines fill by column
                ' name.
                C1FlexGrid1.Rows.Count += 1
                C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1)("计划编号") = Myreader("计划编号")
                C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1)("计划名称") = Myreader("计划名称")
                C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1)("招聘方式") = Myreader("招聘方式")
                C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1)("开始日期") = Myreader("开始日期")
                C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1)("完成日期") = Myreader("完成日期")
            Loop
            Myreader.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub C1FlexGrid1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles C1FlexGrid1.DoubleClick
        ' Setting DialogResult closes a modally shown form; the grid keeps its current row.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
End Class
