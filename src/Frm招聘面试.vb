''' <summary>
''' Records first-round interview results for the candidates under one recruitment plan and one open
''' position, keeping C1FlexGrid1 and the 招聘面试 table in step. Choosing a plan fills the position
''' list. Choosing a position loads its headcount and the joined candidate rows into the grid.
''' BtnAdd inserts picked candidates into the grid and the table at once. The detail editors copy
''' values into the selected grid row when they lose focus, and BtnOK writes every row back with
''' UPDATE. The RowColChange handler is attached only in code, so loading and adding can detach it
''' while rows are being built.
''' </summary>
Public Class Frm招聘面试
    ''' <summary>
    ''' Every handler reuses Cmd and Myreader on FrmLogin.SystemCon and replaces Cmd before each
    ''' use; each reader is closed before the next command runs.
    ''' </summary>
    Dim Cmd As OleDb.OleDbCommand
    Dim Myreader As OleDb.OleDbDataReader

    Private Sub 计划编号_ModalButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 计划编号.ModalButtonClick
        Try
            Dim Frm As New Frm选择招聘计划
            If Frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' The plan number and the plan name both come from the row selected in the picker,
                ' so they always belong to the same plan.
                Me.计划编号.Text = Frm.C1FlexGrid1.Rows(Frm.C1FlexGrid1.RowSel).Item("计划编号")

                Me.计划名称.Text = Frm.C1FlexGrid1.Rows(Frm.C1FlexGrid1.RowSel).Item("计划名称")

                待聘岗位.Items.Clear()
                ' The position list is cleared before refilling so that positions of an earlier
                ' plan do not remain. OleDb placeholders are positional, so parameters must be
                ' added in the order of the ? marks.
                Cmd = New OleDb.OleDbCommand("SELECT 待聘岗位 FROM 待聘岗位 WHERE 计划编号=?", FrmLogin.SystemCon)
                Cmd.Parameters.AddWithValue("@计划编号", Me.计划编号.Text)
                Myreader = Cmd.ExecuteReader
                Do While Myreader.Read
                    待聘岗位.Items.Add(Myreader("待聘岗位"))
                Loop
                Myreader.Close()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 待聘岗位_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 待聘岗位.SelectedIndexChanged
        Try
            Cmd = New OleDb.OleDbCommand("SELECT 招聘人数 FROM 待聘岗位 WHERE 计划编号=? AND 待聘岗位=?", FrmLogin.SystemCon)
            Cmd.Parameters.AddWithValue("@计划编号", Me.计划编号.Text)
            Cmd.Parameters.AddWithValue("@待聘岗位", Me.待聘岗位.Text)
            ' The headcount is overwritten only when the stored value is not NULL; on NULL the
            ' previous text stays.
            If Not IsDBNull(Cmd.ExecuteScalar) Then
                招聘人数.Text = Cmd.ExecuteScalar
            End If

            ' The handler is detached while the grid is rebuilt, so that setting counts and cells
            ' does not push half-filled rows into the detail editors.
            RemoveHandler C1FlexGrid1.RowColChange, AddressOf C1FlexGrid1_RowColChange
            ' A count of 1 keeps only header row 0. Data rows start at index 1, which BtnOK's loop
            ' and the RowSel > 0 checks rely on.
            C1FlexGrid1.Rows.Count = 1
            Cmd = New OleDb.OleDbCommand("SELECT 招聘面试.初试日期,招聘面试.初试结果,招聘面试.初试面试人,招聘面试.初试意见,人才储备.ID AS 人才储备ID,人才储备.人才编号,人才储备.姓名,人才储备.性别,人才储备.出生年月,人才储备.学历,人才储备.应聘岗位,人才储备.人才等级,人才储备.招聘来源 FROM 人才储备 INNER JOIN 招聘面试 ON 人才储备.ID=招聘面试.人才储备ID WHERE 招聘面试.计划编号=? AND 招聘面试.待聘岗位=?", FrmLogin.SystemCon)
            Cmd.Parameters.AddWithValue("@计划编号", Me.计划编号.Text)
            Cmd.Parameters.AddWithValue("@待聘岗位", Me.待聘岗位.Text)
            Myreader = Cmd.ExecuteReader
            Do While Myreader.Read
                ' Each record grows the grid by one row and fills the new last row by column key.
                ' For example, with two records Count goes 1, 2, 3 and rows 1 and 2 are filled.
                C1FlexGrid1.Rows.Count += 1
                ' The 人才储备 ID is kept in the grid because, together with the plan and position, it
                ' is the key used by the UPDATE and DELETE statements.
                C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1).Item("人才储备ID") = Myreader("人才储备ID")

                C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1).Item("人才编号") = Myreader("人才编号")
                C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1).Item("姓名") = Myreader("姓名")
                C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1).Item("性别") = Myreader("性别")
                C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1).Item("出生年月") = Myreader("出生年月")
                C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1).Item("学历") = Myreader("学历")
                C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1).Item("应聘岗位") = Myreader("应聘岗位")
                C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1).Item("人才等级") = Myreader("人才等级")
                C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1).Item("招聘来源") = Myreader("招聘来源")
                C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1).Item("初试日期") = Myreader("初试日期")
                C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1).Item("初试意见") = Myreader("初试意见")
                C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1).Item("初试结果") = Myreader("初试结果")
                C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1).Item("初试面试人") = Myreader("初试面试人")
            Loop
            Myreader.Close()
            ' Row -1 leaves no current row, so the editors are not filled until the user picks a
            ' row.
            C1FlexGrid1.Row = -1
            AddHandler C1FlexGrid1.RowColChange, AddressOf C1FlexGrid1_RowColChange
        Catch ex As Exception
            ' On failure the reader may still be open, and it is closed so later commands on the
            ' shared connection can run. The handler is removed and then added so that it ends
            ' attached exactly once, wherever the failure happened.
            If Myreader IsNot Nothing AndAlso Not Myreader.IsClosed Then Myreader.Close()
            MsgBox(ex.Message)
            RemoveHandler C1FlexGrid1.RowColChange, AddressOf C1FlexGrid1_RowColChange
            AddHandler C1FlexGrid1.RowColChange, AddressOf C1FlexGrid1_RowColChange
        End Try
    End Sub
    ''' <summary>
    ''' Enrols picked candidates at once: each new one gets a grid row and an inserted 招聘面试 record
    ''' dated today, without waiting for BtnOK.
    ''' </summary>
    Private Sub BtnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAdd.Click
        Try
            Dim Frm As New Frm面试人员选择

            If Me.待聘岗位.Text <> "" Then
                Frm.GW = Me.待聘岗位.Text
            Else
                Frm.GW = ""
            End If

            If Frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                RemoveHandler C1FlexGrid1.RowColChange, AddressOf C1FlexGrid1_RowColChange
                Try
                ' Row 0 of the picker grid is its header. Only rows whose 选中 cell is True are
                ' taken.
                For I As Int16 = 1 To Frm.C1FlexGrid1.Rows.Count - 1
                    If Frm.C1FlexGrid1.Rows(I).Item("选中") = True Then
                        ' FindRow returns -1 when the candidate number is absent from this grid,
                        ' and only then is a row added. A candidate who is already present just
                        ' gets a message and is skipped.
                        If Me.C1FlexGrid1.FindRow(Frm.C1FlexGrid1.Rows(I).Item("人才编号").ToString, 1, 0, True, True, True) = -1 Then
                            Me.C1FlexGrid1.Rows.Count += 1
                            Me.C1FlexGrid1.Rows(Me.C1FlexGrid1.Rows.Count - 1).Item("人才储备ID") = Frm.C1FlexGrid1.Rows(I).Item("ID")

                            Me.C1FlexGrid1.Rows(Me.C1FlexGrid1.Rows.Count - 1).Item("人才编号") = Frm.C1FlexGrid1.Rows(I).Item("人才编号")
                            Me.C1FlexGrid1.Rows(Me.C1FlexGrid1.Rows.Count - 1).Item("姓名") = Frm.C1FlexGrid1.Rows(I).Item("姓名")
                            Me.C1FlexGrid1.Rows(Me.C1FlexGrid1.Rows.Count - 1).Item("性别") = Frm.C1FlexGrid1.Rows(I).Item("性别")
                            Me.C1FlexGrid1.Rows(Me.C1FlexGrid1.Rows.Count - 1).Item("出生年月") = Frm.C1FlexGrid1.Rows(I).Item("出生年月")
                            Me.C1FlexGrid1.Rows(Me.C1FlexGrid1.Rows.Count - 1).Item("学历") = Frm.C1FlexGrid1.Rows(I).Item("学历")
                            Me.C1FlexGrid1.Rows(Me.C1FlexGrid1.Rows.Count - 1).Item("应聘岗位") = Frm.C1FlexGrid1.Rows(I).Item("应聘岗位")
                            Me.C1FlexGrid1.Rows(Me.C1FlexGrid1.Rows.Count - 1).Item("人才等级") = Frm.C1FlexGrid1.Rows(I).Item("人才等级")
                            Me.C1FlexGrid1.Rows(Me.C1FlexGrid1.Rows.Count - 1).Item("招聘来源") = Frm.C1FlexGrid1.Rows(I).Item("招聘来源")
                            ' The date defaults to today to match the inserted record. Opinion,
                            ' result and interviewer start empty.
                            Me.C1FlexGrid1.Rows(Me.C1FlexGrid1.Rows.Count - 1).Item("初试日期") = Date.Today.ToShortDateString
                            Me.C1FlexGrid1.Rows(Me.C1FlexGrid1.Rows.Count - 1).Item("初试意见") = ""
                            Me.C1FlexGrid1.Rows(Me.C1FlexGrid1.Rows.Count - 1).Item("初试结果") = ""
                            Me.C1FlexGrid1.Rows(Me.C1FlexGrid1.Rows.Count - 1).Item("初试面试人") = ""

                            ' Only the key and the date are inserted; the result columns are
                            ' filled later by BtnOK's UPDATE.
                            Cmd = New OleDb.OleDbCommand("INSERT INTO 招聘面试(计划编号,待聘岗位,人才储备ID,初试日期) VALUES (?,?,?,?)", FrmLogin.SystemCon)
                            Cmd.Parameters.AddWithValue("@计划编号", 计划编号.Value.ToString)
                            Cmd.Parameters.AddWithValue("@待聘岗位", Me.待聘岗位.Text)
                            Cmd.Parameters.AddWithValue("@人才储备ID", C1FlexGrid1.Rows(Me.C1FlexGrid1.Rows.Count - 1).Item("人才储备ID").ToString)
                            Cmd.Parameters.AddWithValue("@初试日期", Date.Today)
                            Cmd.ExecuteNonQuery()
                        Else
                            MsgBox("人才编号""" & Frm.C1FlexGrid1.Rows(I).Item("人才编号").ToString & """已存在！", MsgBoxStyle.Information)
                        End If
                    End If
                Next
                Finally
                    ' Finally reattaches the handler even if an insert fails partway; rows added
                    ' before the failure stay in the grid and the table.
                    AddHandler C1FlexGrid1.RowColChange, AddressOf C1FlexGrid1_RowColChange
                End Try
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Picks a single interviewer (Multi = False) and fills only the editor. The grid cell changes
    ''' when the editor loses focus, through flex_LostFocus.
    ''' </summary>
    Private Sub 面试人_ModalButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 初试面试人.ModalButtonClick
        Try
            Using Frm As New Frm人员选择
            Frm.Multi = False
            If Frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                Me.初试面试人.Text = Frm.C1FlexGrid1.Rows(Frm.C1FlexGrid1.RowSel).Item("职员姓名")
            End If
            End Using
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Writes each data row back, matched on plan, position and 人才储备ID, then sets DialogResult to
    ''' OK, which closes the form when it is shown modally.
    ''' </summary>
    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        Try
            For I As Int16 = 1 To Me.C1FlexGrid1.Rows.Count - 1
                Cmd = New OleDb.OleDbCommand("UPDATE 招聘面试 SET 初试日期=?,初试结果=?,初试面试人=?,初试意见=? WHERE 计划编号=? AND 待聘岗位=? AND 人才储备ID=?", FrmLogin.SystemCon)
                ' CDate followed by .Date drops any time part. A cell that cannot convert throws
                ' and stops the loop, and rows already updated stay saved.
                Cmd.Parameters.AddWithValue("@初试日期", CDate(Me.C1FlexGrid1.Rows(I).Item("初试日期")).Date)
                Cmd.Parameters.AddWithValue("@初试结果", Me.C1FlexGrid1.Rows(I).Item("初试结果").ToString)
                Cmd.Parameters.AddWithValue("@初试面试人", Me.C1FlexGrid1.Rows(I).Item("初试面试人").ToString)
                Cmd.Parameters.AddWithValue("@初试意见", Me.C1FlexGrid1.Rows(I).Item("初试意见").ToString)
                Cmd.Parameters.AddWithValue("@计划编号", Me.计划编号.Text)
                Cmd.Parameters.AddWithValue("@待聘岗位", Me.待聘岗位.Text)
                Cmd.Parameters.AddWithValue("@人才储备ID", C1FlexGrid1.Rows(I).Item("人才储备ID"))
                Cmd.ExecuteNonQuery()
            Next
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 初试意见_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles 初试意见.Enter
        Try
            ' The opinion box passes its window handle to FrmMdi.ChangeControlIme on entry.
            FrmMdi.ChangeControlIme(sender.Handle)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' One handler serves all four editors. Each editor's Name must equal a grid column key,
    ''' because sender.name picks the column, and a value is stored only when a data row is
    ''' selected.
    ''' </summary>
    Private Sub flex_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles 初试日期.LostFocus, 初试意见.LostFocus, 初试面试人.LostFocus, 初试结果.LostFocus
        Try
            If Me.C1FlexGrid1.RowSel > 0 Then
                Me.C1FlexGrid1.Rows(Me.C1FlexGrid1.RowSel).Item(sender.name) = sender.text
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Works in the opposite direction to flex_LostFocus. The text fields use ToString, so DBNull
    ''' shows as empty, while 初试日期 takes the cell value directly.
    ''' </summary>
    Private Sub C1FlexGrid1_RowColChange(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            If Me.C1FlexGrid1.RowSel > 0 Then
                Me.初试日期.Value = Me.C1FlexGrid1.Rows(Me.C1FlexGrid1.RowSel).Item("初试日期")
                Me.初试意见.Text = Me.C1FlexGrid1.Rows(Me.C1FlexGrid1.RowSel).Item("初试意见").ToString
                Me.初试结果.Text = Me.C1FlexGrid1.Rows(Me.C1FlexGrid1.RowSel).Item("初试结果").ToString
                Me.初试面试人.Text = Me.C1FlexGrid1.Rows(Me.C1FlexGrid1.RowSel).Item("初试面试人").ToString
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the selected candidate's record from the table and then from the grid. If a result
    ''' is already recorded, the user must confirm with OK first.
    ''' </summary>
    Private Sub BtnDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDel.Click
        Try
            If Me.C1FlexGrid1.Rows(Me.C1FlexGrid1.RowSel).Item("初试结果").ToString <> "" Then
                If MsgBox("该用户初试结果为""" + Me.C1FlexGrid1.Rows(Me.C1FlexGrid1.RowSel).Item("初试结果") + """,是否确定删除?", MsgBoxStyle.Information Or MsgBoxStyle.OkCancel) = MsgBoxResult.Cancel Then
                    Exit Sub
                End If
            End If
            If Me.C1FlexGrid1.RowSel > 0 Then
                Cmd = New OleDb.OleDbCommand("DELETE * FROM 招聘面试 WHERE 计划编号=? AND 待聘岗位=? AND 人才储备ID=?", FrmLogin.SystemCon)
                Cmd.Parameters.AddWithValue("@计划编号", Me.计划编号.Text)
                Cmd.Parameters.AddWithValue("@待聘岗位", Me.待聘岗位.Text)
                Cmd.Parameters.AddWithValue("@人才储备ID", Me.C1FlexGrid1.Rows(Me.C1FlexGrid1.RowSel).Item("人才储备ID"))
                Cmd.ExecuteNonQuery()
                ' The grid row is removed only after ExecuteNonQuery returns, so a failed delete
                ' leaves the grid unchanged.
                Me.C1FlexGrid1.RemoveItem(Me.C1FlexGrid1.RowSel)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


End Class
