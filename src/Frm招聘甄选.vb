''' <summary>
''' Lets the user pick a recruitment plan and one of its open positions, then lists the candidates
''' for that position whose first interview result is '通过'. Choosing a grid row shows that
''' candidate's first-interview details and copies the stored selection fields into side editors.
''' When an editor loses focus, its text is written back into the grid row, and BtnOK saves every
''' grid row to 招聘面试. The Cmd and Myreader fields are shared by all handlers. The expected order is
''' plan, then position, then rows.
''' </summary>
Public Class Frm招聘甄选
    ''' <summary>
    ''' Reused by every handler, each of which builds a fresh command; the reader is closed on both
    ''' success and error paths so it is not left open on the shared FrmLogin.SystemCon.
    ''' </summary>
    Private Cmd As OleDb.OleDbCommand, Myreader As OleDb.OleDbDataReader

    Private Sub 计划编号_ModalButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles 计划编号.ModalButtonClick
        Try
            Dim Frm As New Frm选择招聘计划
            If Frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                计划编号.Text = Frm.C1FlexGrid1.Rows(Frm.C1FlexGrid1.RowSel).Item("计划编号")
                计划名称.Text = Frm.C1FlexGrid1.Rows(Frm.C1FlexGrid1.RowSel).Item("计划名称")

                待聘岗位.Items.Clear()
                ' OleDb binds ? placeholders by position, so the order of the AddWithValue calls
                ' must match the SQL; the "@..." names are only labels. The position list was
                ' cleared just above so positions from a previously chosen plan do not remain.
                Cmd = New OleDb.OleDbCommand("SELECT 待聘岗位 FROM 待聘岗位 WHERE 计划编号=?", FrmLogin.SystemCon)
                Cmd.Parameters.AddWithValue("@计划编号", 计划编号.Text)
                Myreader = Cmd.ExecuteReader()
                While Myreader.Read
                    待聘岗位.Items.Add(Myreader("待聘岗位"))
                End While
                Myreader.Close()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 待聘岗位_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles 待聘岗位.SelectedIndexChanged
        Try
            Cmd = New OleDb.OleDbCommand("SELECT 招聘人数 FROM 待聘岗位 WHERE 计划编号=? AND 待聘岗位=?", FrmLogin.SystemCon)
            Cmd.Parameters.AddWithValue("@计划编号", 计划编号.Text)
            Cmd.Parameters.AddWithValue("@待聘岗位", 待聘岗位.Text)
            ' A DBNull count leaves 招聘人数 showing its previous text.
            If Not IsDBNull(Cmd.ExecuteScalar) Then 招聘人数.Text = Cmd.ExecuteScalar

            ' The row-change handler is detached while the grid is rebuilt, so resizing and
            ' filling rows does not trigger the per-row detail lookup on half-filled rows.
            RemoveHandler C1FlexGrid1.RowColChange, AddressOf C1FlexGrid1_RowColChange

            ' Keeps only row 0, the header; data rows start at index 1, which is why other
            ' handlers test RowSel > 0 and loop from 1.
            C1FlexGrid1.Rows.Count = 1

            ' ID is aliased to 人才储备ID so it matches the grid column key used for row lookups and
            ' for the UPDATE in BtnOK.
            Cmd = New OleDb.OleDbCommand("SELECT 招聘面试.甄选日期,招聘面试.甄选结果,招聘面试.甄选面试人,招聘面试.甄选意见,人才储备.ID AS 人才储备ID,人才储备.人才编号,人才储备.姓名,人才储备.性别,人才储备.出生年月,人才储备.学历,人才储备.应聘岗位,人才储备.人才等级,人才储备.招聘来源 FROM 人才储备 INNER JOIN 招聘面试 ON 人才储备.ID=招聘面试.人才储备ID WHERE 招聘面试.计划编号=? AND 招聘面试.待聘岗位=? AND 初试结果='通过'", FrmLogin.SystemCon)
            Cmd.Parameters.AddWithValue("@计划编号", 计划编号.Text)
            Cmd.Parameters.AddWithValue("@待聘岗位", 待聘岗位.Text)
            Myreader = Cmd.ExecuteReader()
            While Myreader.Read
                ' Each record appends one row and fills it at index Rows.Count - 1; with 3 records
                ' the rows end up at 1, 2 and 3.
                C1FlexGrid1.Rows.Count += 1
                C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1).Item("人才储备ID") = Myreader("人才储备ID")
                C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1).Item("人才编号") = Myreader("人才编号")
                C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1).Item("姓名") = Myreader("姓名")
                C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1).Item("性别") = Myreader("性别")
                C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1).Item("出生年月") = Myreader("出生年月")
                C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1).Item("学历") = Myreader("学历")
                C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1).Item("应聘岗位") = Myreader("应聘岗位")
                C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1).Item("人才等级") = Myreader("人才等级")
                C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1).Item("招聘来源") = Myreader("招聘来源")

                ' A missing selection date defaults to today's short date string, so the date
                ' editor and the CDate in BtnOK both receive a value.
                If Not IsDBNull(Myreader("甄选日期")) Then
                    C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1).Item("甄选日期") = Myreader("甄选日期")
                Else
                    C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1).Item("甄选日期") = Date.Today.ToShortDateString
                End If
                C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1).Item("甄选意见") = Myreader("甄选意见")
                C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1).Item("甄选结果") = Myreader("甄选结果")
                C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1).Item("甄选面试人") = Myreader("甄选面试人")
            End While
            Myreader.Close()

            ' Clears the current row so no candidate is preselected; reattaching the handler
            ' afterwards means the first user click loads details.
            C1FlexGrid1.Row = -1
            AddHandler C1FlexGrid1.RowColChange, AddressOf C1FlexGrid1_RowColChange
        Catch ex As Exception
            If Myreader IsNot Nothing AndAlso Not Myreader.IsClosed Then Myreader.Close()
            MsgBox(ex.Message)
            ' Removing before adding leaves exactly one subscription whether or not the failure
            ' happened before the detach; removing a handler that is not attached does nothing.
            RemoveHandler C1FlexGrid1.RowColChange, AddressOf C1FlexGrid1_RowColChange
            AddHandler C1FlexGrid1.RowColChange, AddressOf C1FlexGrid1_RowColChange
        End Try
    End Sub

    Private Sub C1FlexGrid1_RowColChange(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            If C1FlexGrid1.RowSel > 0 Then
                Cmd = New OleDb.OleDbCommand("SELECT 初试日期,初试面试人,初试意见 FROM 招聘面试 WHERE 计划编号=? AND 待聘岗位=? AND 初试结果='通过' AND 人才储备ID=?", FrmLogin.SystemCon)
                Cmd.Parameters.AddWithValue("@计划编号", 计划编号.Text)
                Cmd.Parameters.AddWithValue("@待聘岗位", 待聘岗位.Text)
                Cmd.Parameters.AddWithValue("@人才储备ID", C1FlexGrid1.Rows(C1FlexGrid1.RowSel).Item("人才储备ID"))
                Myreader = Cmd.ExecuteReader()
                ' Appending "" turns DBNull into an empty string; if several rows match, the last
                ' one wins, and with none the boxes keep their old text.
                While Myreader.Read
                    初试日期.Text = Myreader("初试日期") & ""
                    初试面试人.Text = Myreader("初试面试人").ToString
                    初试意见.Text = Myreader("初试意见").ToString
                End While
                ' The selection fields below come from the grid rather than the database, so edits
                ' that are not yet saved still show.
                Myreader.Close()

                甄选日期.Value = C1FlexGrid1.Rows(C1FlexGrid1.RowSel).Item("甄选日期")
                甄选意见.Text = Convert.ToString(C1FlexGrid1.Rows(C1FlexGrid1.RowSel).Item("甄选意见"))
                甄选结果.Text = Convert.ToString(C1FlexGrid1.Rows(C1FlexGrid1.RowSel).Item("甄选结果"))
                甄选面试人.Text = Convert.ToString(C1FlexGrid1.Rows(C1FlexGrid1.RowSel).Item("甄选面试人"))
            End If
        Catch ex As Exception
            If Myreader IsNot Nothing AndAlso Not Myreader.IsClosed Then Myreader.Close()
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 面试人_ModalButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles 甄选面试人.ModalButtonClick
        Try
            Using Frm As New Frm人员选择
            ' The chosen person's 职员姓名 fills the interviewer box and reaches the grid through
            ' flex_LostFocus.
            Frm.Multi = False
            If Frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                甄选面试人.Text = Frm.C1FlexGrid1.Rows(Frm.C1FlexGrid1.RowSel).Item("职员姓名")
            End If
            End Using
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        Try
            ' Moving focus to the grid makes the active editor fire LostFocus, which pushes its
            ' pending text into the current row before saving.
            C1FlexGrid1.Focus()

            ' Each data row is updated using the same plan, position, '通过' and ID filter as the
            ' load; rows are written one by one with no transaction.
            For i As Short = 1 To C1FlexGrid1.Rows.Count - 1
                Cmd = New OleDb.OleDbCommand("UPDATE 招聘面试 SET 甄选日期=?,甄选意见=?,甄选结果=?,甄选面试人=? WHERE 计划编号=? AND 待聘岗位=? AND 初试结果='通过' AND 人才储备ID=?", FrmLogin.SystemCon)
                ' Accepts either a loaded date or the today string defaulted during the load.
                Cmd.Parameters.AddWithValue("@甄选日期", CDate(C1FlexGrid1.Rows(i).Item("甄选日期")))
                Cmd.Parameters.AddWithValue("@甄选意见", C1FlexGrid1.Rows(i).Item("甄选意见").ToString)
                Cmd.Parameters.AddWithValue("@甄选结果", C1FlexGrid1.Rows(i).Item("甄选结果").ToString)
                Cmd.Parameters.AddWithValue("@甄选面试人", C1FlexGrid1.Rows(i).Item("甄选面试人").ToString)
                Cmd.Parameters.AddWithValue("@计划编号", 计划编号.Text)
                Cmd.Parameters.AddWithValue("@待聘岗位", 待聘岗位.Text)
                Cmd.Parameters.AddWithValue("@人才储备ID", C1FlexGrid1.Rows(i).Item("人才储备ID"))
                Cmd.ExecuteNonQuery()
            Next

            ' Closes the modal form only when every update succeeded; after an error the form
            ' stays open.
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

#Region " 切换输入法 "
    Private Sub 甄选意见_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles 甄选意见.Enter
        Try
            ' Passes the opinion box's window handle so the input method can be switched while
            ' typing the opinion.
            FrmMdi.ChangeControlIme(sender.Handle)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
#End Region

    Private Sub flex_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles 甄选结果.LostFocus, 甄选意见.LostFocus, 甄选日期.LostFocus, 甄选面试人.LostFocus
        Try
            If C1FlexGrid1.RowSel > 0 Then
                ' Late-bound: each editor's Name must equal a grid column key, and its Text is
                ' stored into that column of the selected row.
                C1FlexGrid1.Rows(C1FlexGrid1.RowSel).Item(sender.name) = sender.text
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
