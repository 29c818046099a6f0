' Edits training records in table 培训管理, showing one grid row per person in C1FlexGrid1 followed by
' a locked 费用合计 row that holds the sum of 培训费用. When ID is empty the form is in add mode: BtnAdd
' pulls selected people from Frm人员选择, and BtnOK inserts one record per grid row inside a
' transaction. When ID is set, Load fills the grid and the header fields from that record and
' disables add and delete, and BtnOK then updates only that record from grid row 1. The Cmd and
' Myreader fields are reused by every handler, so each reader must be closed before the next
' command runs on FrmLogin.SystemCon.
Imports System.Data.OleDb

Public Class Frm培训管理
    Dim Cmd As OleDbCommand
    Dim Myreader As OleDbDataReader
    ''' <summary>
    ''' Must be set before the form loads; Load and BtnOK read it. Empty means add mode, and any
    ''' other value must parse with CLng or the handler stops and shows the exception message.
    ''' </summary>
    Friend ID As String

    Private Sub BtnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAdd.Click
        Try
            Using frm As New Frm人员选择
            frm.Multi = True

            If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' The total row is recognised only by its back color; it is removed first so the
                ' new people land above it, and it is rebuilt at the end.
                If C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1).StyleNew.BackColor = Color.FromArgb(255, 255, 218) Then
                    C1FlexGrid1.Rows.Remove(C1FlexGrid1.Rows.Count - 1)
                End If

                ' Row 0 is the header, so only data rows of the selection grid are scanned, and
                ' only those whose 选中 cell is True are copied.
                For i As Short = 1 To frm.C1FlexGrid1.Rows.Count - 1
                    If frm.C1FlexGrid1.Rows(i)("选中") = True Then
                        C1FlexGrid1.Rows.Count += 1
                        C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1)("人事档案ID") = frm.C1FlexGrid1.Rows(i)("ID")
                        C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1)("职员代码") = frm.C1FlexGrid1.Rows(i)("职员代码")
                        C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1)("职员姓名") = frm.C1FlexGrid1.Rows(i)("职员姓名")
                        C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1)("部门") = frm.C1FlexGrid1.Rows(i)("部门")
                        C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1)("培训结果") = ""
                        C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1)("备注") = ""
                    End If
                Next

                ' Clearing first keeps repeated Add clicks from duplicating the 培训结果 choices taken
                ' from 基础资料.
                ComboBox1.Items.Clear()
                Cmd = New OleDbCommand("SELECT 项目值 FROM 基础资料 WHERE 选项卡='培训结果' ORDER BY 排序 ASC", FrmLogin.SystemCon)
                Myreader = Cmd.ExecuteReader()
                While Myreader.Read()
                    ComboBox1.Items.Add(Myreader("项目值"))
                End While
                Myreader.Close()
                C1FlexGrid1.Cols("培训结果").Editor = ComboBox1

                C1FlexGrid1.Rows.Count += 1
                C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1)("职员代码") = "费用合计"
                C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1).StyleNew.BackColor = Color.FromArgb(255, 255, 218)
                C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1).AllowEditing = False
                ' Sums 培训费用 from row 1 to Rows.Count-2, so the new total row itself is excluded.
                ' Example: three people costing 100, 50 and blank give Rows.Count 5, rows 1 to 3
                ' are summed, and the total is 150.
                C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1)("培训费用") = C1FlexGrid1.Aggregate(C1.Win.C1FlexGrid.AggregateEnum.Sum, 1, C1FlexGrid1.Cols.IndexOf("培训费用"), C1FlexGrid1.Rows.Count - 2, C1FlexGrid1.Cols.IndexOf("培训费用"))
            End If
            End Using

        Catch ex As Exception
            If Myreader IsNot Nothing AndAlso Not Myreader.IsClosed Then Myreader.Close()
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub FrmYGPXXX_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            If ID <> "" Then
                ' The join returns the training record together with the person's code, name and
                ' department; each row read is appended to the grid and also overwrites the header
                ' fields.
                Cmd = New OleDbCommand("SELECT 培训管理.ID,培训管理.人事档案ID,培训管理.成绩,培训管理.培训结果,培训管理.培训费用,培训管理.备注,培训管理.培训名称,培训管理.培训内容,培训管理.培训对象,培训管理.开始时间,培训管理.结束时间,培训管理.培训单位,培训管理.培训讲师,培训管理.培训地点,人事档案.职员代码 AS 职员代码,人事档案.职员姓名 AS 职员姓名,人事档案.部门 AS 部门 FROM 人事档案 INNER JOIN 培训管理 ON 人事档案.ID=培训管理.人事档案ID WHERE 培训管理.ID=" & CLng(ID).ToString, FrmLogin.SystemCon)

                Myreader = Cmd.ExecuteReader()
                While Myreader.Read()
                    C1FlexGrid1.Rows.Count += 1
                    C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1)("人事档案ID") = Myreader("人事档案ID")
                    C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1)("职员代码") = Myreader("职员代码")
                    C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1)("职员姓名") = Myreader("职员姓名")
                    C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1)("部门") = Myreader("部门")
                    C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1)("培训结果") = Myreader("培训结果")
                    C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1)("备注") = Myreader("备注")
                    C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1)("成绩") = Myreader("成绩")
                    C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1)("培训费用") = Myreader("培训费用")
                    培训名称.Text = Myreader("培训名称").ToString
                    培训内容.Text = Myreader("培训内容").ToString
                    培训对象.Text = Myreader("培训对象").ToString
                    ' A null date shows as blank text instead of a date value.
                    If IsDBNull(Myreader("开始时间")) Then 开始时间.Text = "" Else 开始时间.Value = Myreader("开始时间")
                    If IsDBNull(Myreader("结束时间")) Then 结束时间.Text = "" Else 结束时间.Value = Myreader("结束时间")
                    培训单位.Text = Myreader("培训单位").ToString
                    培训讲师.Text = Myreader("培训讲师").ToString
                    培训地点.Text = Myreader("培训地点").ToString
                End While
                Myreader.Close()

                ComboBox1.Items.Clear()
                Cmd = New OleDbCommand("SELECT 项目值 FROM 基础资料 WHERE 选项卡='培训结果' ORDER BY 排序 ASC", FrmLogin.SystemCon)
                Myreader = Cmd.ExecuteReader()
                While Myreader.Read()
                    ComboBox1.Items.Add(Myreader("项目值"))
                End While
                Myreader.Close()
                C1FlexGrid1.Cols("培训结果").Editor = ComboBox1

                C1FlexGrid1.Rows.Count += 1
                C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1)("职员代码") = "费用合计"
                C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1).StyleNew.BackColor = Color.FromArgb(255, 255, 218)
                C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1).AllowEditing = False
                C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1)("培训费用") = C1FlexGrid1.Aggregate(C1.Win.C1FlexGrid.AggregateEnum.Sum, 1, C1FlexGrid1.Cols.IndexOf("培训费用"), C1FlexGrid1.Rows.Count - 2, C1FlexGrid1.Cols.IndexOf("培训费用"))

                ' An edit covers a single record, so adding or removing people is blocked.
                BtnAdd.Enabled = False
                BtnDel.Enabled = False
            End If

        Catch ex As Exception
            ' The reader is closed here so that a later command on the shared connection can still
            ' run.
            If Myreader IsNot Nothing AndAlso Not Myreader.IsClosed Then Myreader.Close()
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        Dim Trans As OleDbTransaction = Nothing
        Try
            ' The training name is the only field checked before saving.
            If 培训名称.Text = "" Then MsgBox("培训名称不能为空！", MsgBoxStyle.Exclamation, Nothing) : Exit Sub

            If ID = "" Then
                Trans = FrmLogin.SystemCon.BeginTransaction()
                ' The loop from 1 to Count-2 skips both the header row and the trailing total row.
                ' With no people it inserts nothing, but it still commits and closes the form as
                ' OK.
                For i As Short = 1 To C1FlexGrid1.Rows.Count - 2
                    ' Every value is written as quoted text, including the dates, with apostrophes
                    ' in the text fields doubled. 成绩 and 培训费用 go through CType to Double first, so
                    ' a cell that does not convert raises an exception and ends in rollback.
                    Cmd = New OleDbCommand("INSERT INTO 培训管理(人事档案ID,成绩,培训结果,培训费用,备注,培训名称,培训内容,培训对象,开始时间,结束时间,培训单位,培训讲师,培训地点) VALUES ('" & C1FlexGrid1.Rows(i)("人事档案ID").ToString & "','" & CType(C1FlexGrid1.Rows(i)("成绩"), Double).ToString & "','" & C1FlexGrid1.Rows(i)("培训结果").ToString.Replace("'", "''") & "','" & CType(C1FlexGrid1.Rows(i)("培训费用"), Double).ToString & "','" & C1FlexGrid1.Rows(i)("备注").ToString.Replace("'", "''") & "','" & 培训名称.Text.Replace("'", "''") & "','" & 培训内容.Text.Replace("'", "''") & "','" & 培训对象.Text.Replace("'", "''") & "','" & 开始时间.Text & "','" & 结束时间.Text & "','" & 培训单位.Text.Replace("'", "''") & "','" & 培训讲师.Text.Replace("'", "''") & "','" & 培训地点.Text.Replace("'", "''") & "')", FrmLogin.SystemCon)
                    Cmd.Transaction = Trans
                    Cmd.ExecuteNonQuery()
                Next
                ' The commit is reached only after every insert has succeeded; the first failure
                ' jumps to the handler, where all earlier inserts are rolled back.
                Trans.Commit()
            Else
                ' Each date is wrapped as #text#. Blank text yields "##", which is replaced by
                ' Null, so clearing a date picker clears the stored date.
                Cmd = New OleDbCommand("UPDATE 培训管理 SET 人事档案ID='" & C1FlexGrid1.Rows(1)("人事档案ID").ToString & "',成绩= " & CType(C1FlexGrid1.Rows(1)("成绩"), Double).ToString & ",培训结果='" & C1FlexGrid1.Rows(1)("培训结果").ToString.Replace("'", "''") & "',培训费用=" & CType(C1FlexGrid1.Rows(1)("培训费用"), Double).ToString & ",备注='" & C1FlexGrid1.Rows(1)("备注").ToString.Replace("'", "''") & "',培训名称='" & 培训名称.Text.Replace("'", "''") & "',培训内容='" & 培训内容.Text.Replace("'", "''") & "',培训对象='" & 培训对象.Text.Replace("'", "''") & "',开始时间=" & ("#" & 开始时间.Text & "#").Replace("##", "Null") & ",结束时间= " & ("#" & 结束时间.Text & "#").Replace("##", "Null") & ",培训单位='" & 培训单位.Text.Replace("'", "''") & "',培训讲师='" & 培训讲师.Text.Replace("'", "''") & "',培训地点='" & 培训地点.Text.Replace("'", "''") & "' WHERE ID=" & CLng(ID).ToString, FrmLogin.SystemCon)
                Cmd.ExecuteNonQuery()
            End If

            ' Setting DialogResult closes this modal form and tells the caller the save succeeded.
            Me.DialogResult = Windows.Forms.DialogResult.OK

        Catch ex As Exception
            ' Connection becomes Nothing once the transaction has been committed or rolled back,
            ' so this check avoids rolling back twice. The update path never creates a
            ' transaction.
            If Trans IsNot Nothing AndAlso Trans.Connection IsNot Nothing Then Trans.Rollback()
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub BtnDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDel.Click
        Try
            ' A row without its own Style is an ordinary data row. A styled row is deleted only
            ' when its color differs from the total-row color, which keeps 费用合计 in place.
            If C1FlexGrid1.Rows(C1FlexGrid1.RowSel).Style Is Nothing OrElse C1FlexGrid1.Rows(C1FlexGrid1.RowSel).Style.BackColor <> Color.FromArgb(255, 255, 218) Then
                C1FlexGrid1.Rows.Remove(C1FlexGrid1.RowSel)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub C1FlexGrid1_AfterRowColChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles C1FlexGrid1.AfterRowColChange
        Try
            ' Recomputes the total after every cell move, so edits to 培训费用 appear once the user
            ' leaves the cell. This relies on the last row being the total row.
            C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1)("培训费用") = C1FlexGrid1.Aggregate(C1.Win.C1FlexGrid.AggregateEnum.Sum, 1, C1FlexGrid1.Cols.IndexOf("培训费用"), C1FlexGrid1.Rows.Count - 2, C1FlexGrid1.Cols.IndexOf("培训费用"))
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' One handler serves the text boxes and grid cells, passing the control's handle to
    ''' FrmMdi.ChangeControlIme whenever it gains focus.
    ''' </summary>
    Private Sub 培训地点_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles 培训讲师.Enter, 培训单位.Enter, 培训名称.Enter, 培训内容.Enter, 培训地点.Enter, 培训对象.Enter, C1FlexGrid1.EnterCell
        Try
            FrmMdi.ChangeControlIme(sender.Handle)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
