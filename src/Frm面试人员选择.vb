' Lets the user pick candidates from the 人才储备 table, filtered by 应聘岗位. On load, the combo box gets
' a <全部> entry plus each distinct 应聘岗位. Setting its selection raises SelectedIndexChanged, which
' refills the grid with the matching rows and an unchecked 选中 column. The two buttons then check
' or uncheck all data rows. Cmd and Myreader are shared fields that both handlers reuse, and GW
' must be set before the form loads to take effect.
Imports C1.Win.C1FlexGrid
Imports System.Data.OleDb
Imports C1.Win.C1Input

Public Class Frm面试人员选择
    Private Cmd As OleDbCommand
    Private Myreader As OleDbDataReader
    Friend GW As String

    Private Sub Frm面试人员选择_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            '应聘岗位
            Me.应聘岗位.Items.Clear()
            Me.应聘岗位.Items.Add("<全部>")
            Cmd = New OleDbCommand("SELECT DISTINCT 应聘岗位 FROM 人才储备", FrmLogin.SystemCon)
            Myreader = Cmd.ExecuteReader
            Do While Myreader.Read
                Me.应聘岗位.Items.Add(Myreader("应聘岗位"))
            Loop
            ' The reader is closed before the selection is set below, because that assignment runs
            ' the grid handler, which reassigns Myreader and opens a new reader on the same
            ' connection.
            Myreader.Close()
            ' GW preselects a post only when it matches an item exactly. An empty GW, or one not
            ' found in the table, falls back to index 0 (<全部>), which lists every row.
            If Me.GW <> "" And Me.应聘岗位.FindStringExact(Me.GW) > -1 Then
                Me.应聘岗位.SelectedIndex = Me.应聘岗位.FindStringExact(Me.GW)
            Else
                Me.应聘岗位.SelectedIndex = 0
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 应聘岗位_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 应聘岗位.SelectedIndexChanged
        Try
            ' Keeps only row 0, the header row that the button loops skip, so each selection
            ' starts from an empty list.
            Me.C1FlexGrid1.Rows.Count = 1
            '添加列表数据
            If Me.应聘岗位.Text = "<全部>" Then
                Cmd = New OleDbCommand("SELECT ID,人才编号,姓名,性别,出生年月,学历,应聘岗位,人才等级,招聘来源 FROM 人才储备", FrmLogin.SystemCon)
            Else
                Cmd = New OleDbCommand("SELECT ID,人才编号,姓名,性别,出生年月,学历,应聘岗位,人才等级,招聘来源 FROM 人才储备 WHERE 应聘岗位=?", FrmLogin.SystemCon)
                ' OleDb binds ? placeholders by position, so the parameter name does not matter.
                Cmd.Parameters.AddWithValue("@应聘岗位", Me.应聘岗位.Text)
            End If
            Myreader = Cmd.ExecuteReader()
            Do While Myreader.Read

                Me.C1FlexGrid1.Rows.Count += 1
                Me.C1FlexGrid1.Rows(Me.C1FlexGrid1.Rows.Count - 1)("选中") = False
                Me.C1FlexGrid1.Rows(Me.C1FlexGrid1.Rows.Count - 1)("ID") = Myreader("ID")
                Me.C1FlexGrid1.Rows(Me.C1FlexGrid1.Rows.Count - 1)("人才编号") = Myreader("人才编号")
                Me.C1FlexGrid1.Rows(Me.C1FlexGrid1.Rows.Count - 1)("姓名") = Myreader("姓名")
                Me.C1FlexGrid1.Rows(Me.C1FlexGrid1.Rows.Count - 1)("性别") = Myreader("性别")
                Me.C1FlexGrid1.Rows(Me.C1FlexGrid1.Rows.Count - 1)("出生年月") = Myreader("出生年月")
                Me.C1FlexGrid1.Rows(Me.C1FlexGrid1.Rows.Count - 1)("学历") = Myreader("学历")
                Me.C1FlexGrid1.Rows(Me.C1FlexGrid1.Rows.Count - 1)("应聘岗位") = Myreader("应聘岗位")
                Me.C1FlexGrid1.Rows(Me.C1FlexGrid1.Rows.Count - 1)("人才等级") = Myreader("人才等级")
                Me.C1FlexGrid1.Rows(Me.C1FlexGrid1.Rows.Count - 1)("招聘来源") = Myreader("招聘来源")
            Loop
            Myreader.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' Closes the reader if a read or cell assignment threw before the Close above.
            If Myreader IsNot Nothing AndAlso Not Myreader.IsClosed Then Myreader.Close()
        End Try
    End Sub


    Private Sub BtnAllSel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAllSel.Click
        Try
            Dim i As Short
            ' Starts at 1 so the header row is left untouched.
            For i = 1 To Me.C1FlexGrid1.Rows.Count - 1
                Me.C1FlexGrid1.Rows(i)("选中") = True
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub BtnAllClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAllClear.Click
        Try
            Dim i As Short
            For i = 1 To Me.C1FlexGrid1.Rows.Count - 1
                Me.C1FlexGrid1.Rows(i)("选中") = False
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
