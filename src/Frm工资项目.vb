' Maintains the salary item list in 工资项目 and keeps the 工资表 table's columns in step with it: each
' item whose type is not 人事项目 has a matching column that is added, renamed or dropped along with
' its metadata row. AddFlex reloads the grid from 工资项目 after each add, change or delete. The grid
' is the working copy for duplicate checks and for reordering with the up and down buttons. Order
' changes stay in the grid until BtnOK_Click writes them to 排序 and rebuilds 列属性 for the salary
' forms. Every command runs on FrmLogin.SystemCon through the shared Cmd and Myreader fields.
Imports System.Data.OleDb

Public Class Frm工资项目
    ''' <summary>
    ''' Every handler reuses these two fields, and each statement replaces the previous command
    ''' object.
    ''' </summary>
    Dim Cmd As OleDbCommand
    Dim Myreader As OleDbDataReader

    ''' <summary>
    ''' Wraps a user-entered name in brackets so it can be spliced into ALTER and UPDATE text, where
    ''' identifiers cannot be parameters. A null name, an empty name, or a name containing a bracket
    ''' throws, so a name such as "a]b" is refused instead of closing the bracket early.
    ''' </summary>
    Private Function ColumnName(ByVal name As String) As String
        If name Is Nothing OrElse name.Length = 0 OrElse name.IndexOfAny(New Char() {"["c, "]"c}) >= 0 Then
            Throw New ArgumentException("列名""" & name & """无效！")
        End If
        Return "[" & name & "]"
    End Function

    ''' <summary>
    ''' Maps the type chosen in the dialog to a Jet column type; for example, 文本 becomes TEXT(255).
    ''' 人事项目 has no case here and throws, so callers must skip column DDL for it before calling.
    ''' </summary>
    Private Function ColumnType(ByVal lx As String) As String
        Select Case lx
            Case "实数"
                Return "DOUBLE"
            Case "整数"
                Return "INTEGER"
            Case "文本"
                Return "TEXT(255)"
            Case "日期"
                Return "DATE"
            Case "是/否"
                Return "BIT"
            Case Else
                Throw New ArgumentException("数据类型""" & lx & """无效！")
        End Select
    End Function

    ''' <summary>
    ''' Clears every row below the header at row 0, then adds one row per item in 排序 order. Callers
    ''' pass the name they just added or edited so that row ends up selected.
    ''' </summary>
    Private Sub AddFlex(ByVal s As String)
        Try
            C1FlexGrid1.Rows.Count = 1
            Cmd = New OleDbCommand("SELECT 列名,数据类型 FROM 工资项目 ORDER BY 排序 ASC", FrmLogin.SystemCon)
            Myreader = Cmd.ExecuteReader
            Do While Myreader.Read
                C1FlexGrid1.Rows.Count += 1
                C1FlexGrid1(C1FlexGrid1.Rows.Count - 1, 0) = Myreader("列名")
                C1FlexGrid1(C1FlexGrid1.Rows.Count - 1, 1) = Myreader("数据类型")
            Loop
            Myreader.Close()
            ' Search starts at row 1 to skip the header and looks in column 0 for a case-sensitive
            ' whole match, wrapping around. When nothing matches, FindRow returns -1.
            C1FlexGrid1.Row = C1FlexGrid1.FindRow(s, 1, 0, True, True, True)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Frm工资项目_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AddFlex("")
    End Sub

    Private Sub BtnUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnUp.Click
        Try
            ' Moves only the grid row; the database is not touched until BtnOK_Click.
            ' Flex_SelChange disables this button on the first item row.
            C1FlexGrid1.Rows(C1FlexGrid1.RowSel).Move(C1FlexGrid1.RowSel - 1)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub BtnDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDown.Click
        Try
            C1FlexGrid1.Rows(C1FlexGrid1.RowSel).Move(C1FlexGrid1.RowSel + 1)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub BtnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnNew.Click
        Try
            Dim Mypicl As New Frm工资项目_子项
            If Mypicl.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' The duplicate check runs against the grid, which mirrors 工资项目 as of the last
                ' AddFlex, and it is case-sensitive.
                If C1FlexGrid1.FindRow(Mypicl.CmbName.Text, 1, 0, True, True, True) = -1 Then
                    ' A 人事项目 item gets no 工资表 column, only a metadata row.
                    If Mypicl.CmbLx.Text <> "人事项目" Then
                        Cmd = New OleDbCommand("ALTER TABLE 工资表 ADD COLUMN " & ColumnName(Mypicl.CmbName.Text) & " " & ColumnType(Mypicl.CmbLx.Text), FrmLogin.SystemCon)
                        Cmd.ExecuteNonQuery()
                    End If
                    ' MAX returns DBNull when 工资项目 is empty, so the first item gets 排序 0.
                    ' Otherwise the scalar runs again inside the string; for example, a maximum of
                    ' 5 gives 6.
                    Cmd = New OleDbCommand("SELECT MAX(排序) FROM 工资项目", FrmLogin.SystemCon)
                    If Not IsDBNull(Cmd.ExecuteScalar) Then
                        Cmd = New OleDbCommand("INSERT INTO 工资项目(列名,数据类型,排序) VALUES (?,?,'" & Cmd.ExecuteScalar + 1 & "')", FrmLogin.SystemCon)
                    Else
                        Cmd = New OleDbCommand("INSERT INTO 工资项目(列名,数据类型,排序) VALUES (?,?,'0')", FrmLogin.SystemCon)
                    End If
                    ' OleDb binds ? markers by position and ignores these names, so the parameters
                    ' must be added in the INSERT's column order.
                    Cmd.Parameters.AddWithValue("列名", Mypicl.CmbName.Text)
                    Cmd.Parameters.AddWithValue("数据类型", Mypicl.CmbLx.Text)

                    Cmd.ExecuteNonQuery()
                Else
                    MsgBox("列""" & Mypicl.CmbName.Text & """已存在！", MsgBoxStyle.Exclamation)
                End If
                ' The grid reloads even after the duplicate warning, which leaves the existing row
                ' of that name selected.
                AddFlex(Mypicl.CmbName.Text)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub BtnModify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnModify.Click
        Try
            Dim Mypicl As New Frm工资项目_子项
            Mypicl.CmbName.Text = C1FlexGrid1(C1FlexGrid1.RowSel, 0)
            Mypicl.CmbLx.Text = C1FlexGrid1(C1FlexGrid1.RowSel, 1)
            Mypicl.M = True
            If Mypicl.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim mybl As Boolean = True
                ' mybl is always True, so each branch simply tests its condition. An unchanged
                ' name exits without writing anything, so changing only the type saves nothing.
                If mybl = (Mypicl.CmbName.Text = C1FlexGrid1(C1FlexGrid1.RowSel, 0)) Then
                    Exit Sub
                ElseIf mybl = ((C1FlexGrid1.FindRow(Mypicl.CmbName.Text, 1, 0, True, True, True) = -1) And (Mypicl.CmbName.Text <> C1FlexGrid1(C1FlexGrid1.RowSel, 0))) Then
                    ' The new column is added and filled before the old one is dropped, so the
                    ' values survive the rename. 工资项目 is updated last, after 工资表 holds the new
                    ' column.
                    ' A 人事项目 item has no column and may only take the name of another 人事档案 field;
                    ' any other name still fails in ColumnType.
                    If Mypicl.CmbLx.Text <> "人事项目" Or Mypicl.CmbName.FindStringExact(Mypicl.CmbName.Text) = -1 Then
                        ' RowSel still points at the original row because the grid is not reloaded
                        ' until AddFlex below, so column 0 still holds the old name.
                        Cmd = New OleDbCommand("ALTER TABLE 工资表 ADD COLUMN " & ColumnName(Mypicl.CmbName.Text) & " " & ColumnType(Mypicl.CmbLx.Text), FrmLogin.SystemCon)
                        Cmd.ExecuteNonQuery()
                        Cmd = New OleDbCommand("UPDATE 工资表 SET " & ColumnName(Mypicl.CmbName.Text) & "=" & ColumnName(C1FlexGrid1(C1FlexGrid1.RowSel, 0).ToString), FrmLogin.SystemCon)
                        Cmd.ExecuteNonQuery()
                        Cmd = New OleDbCommand("ALTER TABLE 工资表 DROP " & ColumnName(C1FlexGrid1(C1FlexGrid1.RowSel, 0).ToString), FrmLogin.SystemCon)
                        Cmd.ExecuteNonQuery()
                    End If
                    ' The positional parameters are the new name, then the new type, then the old
                    ' name for the WHERE clause. Reordering the AddWithValue calls would swap
                    ' them.
                    Cmd = New OleDbCommand("UPDATE 工资项目 SET 列名=?,数据类型=? WHERE 列名=?", FrmLogin.SystemCon)
                    Cmd.Parameters.AddWithValue("列名", Mypicl.CmbName.Text)
                    Cmd.Parameters.AddWithValue("数据类型", Mypicl.CmbLx.Text)
                    Cmd.Parameters.AddWithValue("原列名", C1FlexGrid1(C1FlexGrid1.RowSel, 0).ToString)
                    Cmd.ExecuteNonQuery()
                Else
                    MsgBox("列""" & Mypicl.CmbName.Text & """已存在！", MsgBoxStyle.Exclamation)
                End If
                ' Reloads and selects the name from the dialog, including after the duplicate
                ' warning.
                AddFlex(Mypicl.CmbName.Text)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub BtnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDelete.Click
        Try
            ' The + operator joins the grid cell's value with the literal text of the prompt.
            If MsgBox("确定删除项目""" + C1FlexGrid1(C1FlexGrid1.RowSel, 0) + """吗？", MsgBoxStyle.Information + MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
                If C1FlexGrid1(C1FlexGrid1.RowSel, 1) <> "人事项目" Then
                    ' ExecuteScalar returns Nothing when no row has a value in this column. The
                    ' second, stronger confirmation therefore appears only when salary data
                    ' exists.
                    Cmd = New OleDbCommand("SELECT " & ColumnName(C1FlexGrid1(C1FlexGrid1.RowSel, 0).ToString) & " FROM 工资表 WHERE " & ColumnName(C1FlexGrid1(C1FlexGrid1.RowSel, 0).ToString) & " IS NOT NULL", FrmLogin.SystemCon)
                    If Not IsNothing(Cmd.ExecuteScalar) Then
                        If MsgBox("项目""" + C1FlexGrid1(C1FlexGrid1.RowSel, 0) + """已存在工资数据,确定永久删除此项目和相关联的工资数据吗？", MsgBoxStyle.Critical + MsgBoxStyle.OkCancel + MsgBoxStyle.Question) = MsgBoxResult.Cancel Then
                            Exit Sub
                        End If
                    End If
                    ' The column is dropped before the metadata row is deleted. If the drop raises
                    ' an error, the catch block skips the delete, so 工资项目 is unchanged.
                    Cmd = New OleDbCommand("ALTER TABLE 工资表 DROP " & ColumnName(C1FlexGrid1(C1FlexGrid1.RowSel, 0).ToString), FrmLogin.SystemCon)
                    Cmd.ExecuteNonQuery()
                End If
                ' This delete also runs for 人事项目 items, which have only this row.
                Cmd = New OleDbCommand("DELETE * FROM 工资项目 WHERE 列名=?", FrmLogin.SystemCon)
                Cmd.Parameters.AddWithValue("列名", Convert.ToString(C1FlexGrid1(C1FlexGrid1.RowSel, 0)))
                Cmd.ExecuteNonQuery()
                AddFlex("")
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        Try
            Dim wf As String
            ' Grid rows 1 to n become 排序 1 to n, so the saved order follows the up and down moves.
            ' Items inserted with 0 are renumbered from 1 here.
            For j As Int16 = 1 To C1FlexGrid1.Rows.Count - 1
                '保存工资项目排序
                Cmd = New OleDbCommand("UPDATE 工资项目 SET 排序=" & (j).ToString & "  WHERE 列名=?", FrmLogin.SystemCon)
                Cmd.Parameters.AddWithValue("列名", C1FlexGrid1(j, 0).ToString)
                Cmd.ExecuteNonQuery()
            Next
            '更新列属性表
            For Each wf In "工资录入,工资条,工资发放表,工资汇总表,工资统计表,银行代发表,职员台账,职员台账汇总表".Split(",")
                Cmd = New OleDbCommand("DELETE * FROM 列属性 WHERE 所属窗体='" & wf & "'", FrmLogin.SystemCon)
                Cmd.ExecuteNonQuery()
            Next
            ' The fixed leading columns take the low 排序 slots: 0 to 3 in 工资汇总表 and 职员台账汇总表, and 0
            ' in 工资统计表 and 职员台账. The item offsets below place items after these slots.
            Cmd = New OleDbCommand("INSERT INTO 列属性(所属窗体,列名,数据类型,排序) VALUES ('工资汇总表','汇总关键字','文本','0')", FrmLogin.SystemCon)
            Cmd.ExecuteNonQuery()
            Cmd = New OleDbCommand("INSERT INTO 列属性(所属窗体,列名,数据类型,排序) VALUES ('工资汇总表','人数','整数','1')", FrmLogin.SystemCon)
            Cmd.ExecuteNonQuery()
            Cmd = New OleDbCommand("INSERT INTO 列属性(所属窗体,列名,数据类型,排序) VALUES ('工资汇总表','合计','实数','2')", FrmLogin.SystemCon)
            Cmd.ExecuteNonQuery()
            Cmd = New OleDbCommand("INSERT INTO 列属性(所属窗体,列名,数据类型,排序) VALUES ('工资汇总表','人均','实数','3')", FrmLogin.SystemCon)
            Cmd.ExecuteNonQuery()

            Cmd = New OleDbCommand("INSERT INTO 列属性(所属窗体,列名,数据类型,排序) VALUES ('工资统计表','月份','文本','0')", FrmLogin.SystemCon)
            Cmd.ExecuteNonQuery()

            Cmd = New OleDbCommand("INSERT INTO 列属性(所属窗体,列名,数据类型,排序) VALUES ('职员台账汇总表','职员代码','文本','0')", FrmLogin.SystemCon)
            Cmd.ExecuteNonQuery()
            Cmd = New OleDbCommand("INSERT INTO 列属性(所属窗体,列名,数据类型,排序) VALUES ('职员台账汇总表','职员姓名','文本','1')", FrmLogin.SystemCon)
            Cmd.ExecuteNonQuery()
            Cmd = New OleDbCommand("INSERT INTO 列属性(所属窗体,列名,数据类型,排序) VALUES ('职员台账汇总表','部门','文本','2')", FrmLogin.SystemCon)
            Cmd.ExecuteNonQuery()
            Cmd = New OleDbCommand("INSERT INTO 列属性(所属窗体,列名,数据类型,排序) VALUES ('职员台账汇总表','月份','文本','3')", FrmLogin.SystemCon)
            Cmd.ExecuteNonQuery()

            Cmd = New OleDbCommand("INSERT INTO 列属性(所属窗体,列名,数据类型,排序) VALUES ('职员台账','月份','文本','0')", FrmLogin.SystemCon)
            Cmd.ExecuteNonQuery()

            ' Items are read in the order just saved, so 排序 here runs from 1 to n.
            Cmd = New OleDbCommand("SELECT 列名,数据类型,排序 FROM 工资项目 ORDER BY 排序 ASC", FrmLogin.SystemCon)
            Myreader = Cmd.ExecuteReader
            Dim wf2 As String
            Do While Myreader.Read
                ' Every item, including 人事项目, is listed on these four forms with its own 排序.
                For Each wf2 In "工资录入,工资条,工资发放表,银行代发表".Split(",")
                    Cmd = New OleDbCommand("INSERT INTO 列属性(所属窗体,列名,数据类型,排序) VALUES ('" & wf2 & "',?,?,'" & Myreader("排序").ToString & "')", FrmLogin.SystemCon)
                    Cmd.Parameters.AddWithValue("列名", Myreader("列名"))
                    Cmd.Parameters.AddWithValue("数据类型", Myreader("数据类型"))
                    Cmd.ExecuteNonQuery()
                Next
                ' Only 整数 and 实数 items go to the summary and statistics forms. For example, an
                ' item with 排序 2 gets 6 in 工资汇总表, 职员台账汇总表 and 职员台账, and 3 in 工资统计表.
                If Myreader("数据类型") = "整数" Or Myreader("数据类型") = "实数" Then
                    Cmd = New OleDbCommand("INSERT INTO 列属性(所属窗体,列名,数据类型,排序) VALUES ('工资汇总表',?,?,'" & CInt(Myreader("排序") + 4).ToString & "')", FrmLogin.SystemCon)
                    Cmd.Parameters.AddWithValue("列名", Myreader("列名"))
                    Cmd.Parameters.AddWithValue("数据类型", Myreader("数据类型"))
                    Cmd.ExecuteNonQuery()
                    Cmd = New OleDbCommand("INSERT INTO 列属性(所属窗体,列名,数据类型,排序) VALUES ('工资统计表',?,?,'" & CInt(Myreader("排序") + 1).ToString & "')", FrmLogin.SystemCon)
                    Cmd.Parameters.AddWithValue("列名", Myreader("列名"))
                    Cmd.Parameters.AddWithValue("数据类型", Myreader("数据类型"))
                    Cmd.ExecuteNonQuery()
                    Cmd = New OleDbCommand("INSERT INTO 列属性(所属窗体,列名,数据类型,排序) VALUES ('职员台账汇总表',?,?,'" & CInt(Myreader("排序") + 4).ToString & "')", FrmLogin.SystemCon)
                    Cmd.Parameters.AddWithValue("列名", Myreader("列名"))
                    Cmd.Parameters.AddWithValue("数据类型", Myreader("数据类型"))
                    Cmd.ExecuteNonQuery()
                    Cmd = New OleDbCommand("INSERT INTO 列属性(所属窗体,列名,数据类型,排序) VALUES ('职员台账',?,?,'" & CInt(Myreader("排序") + 4).ToString & "')", FrmLogin.SystemCon)
                    Cmd.Parameters.AddWithValue("列名", Myreader("列名"))
                    Cmd.Parameters.AddWithValue("数据类型", Myreader("数据类型"))
                    Cmd.ExecuteNonQuery()
                End If
            Loop
            Myreader.Close()
            ' The dialog closes as OK only after every statement succeeds. An error shows its
            ' message and leaves the form open, with the earlier statements already applied.
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Row 0 is the header, so row 1 is the first item. Up is disabled on row 1 and Down on the
    ''' last row, which matches the moves the two buttons can make.
    ''' </summary>
    Private Sub Flex_SelChange(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C1FlexGrid1.SelChange
        Try
            BtnUp.Enabled = True
            BtnDown.Enabled = True
            Dim i As Integer = C1FlexGrid1.RowSel
            If i = 1 Then
                BtnUp.Enabled = False
            End If
            If i = C1FlexGrid1.Rows.Count - 1 Then
                BtnDown.Enabled = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
