' Lets a user pick a recruitment plan and one of its positions, lists the candidates who passed
' selection, edits each candidate's hiring details, and writes them back to 招聘面试. The grid
' C1FlexGrid1 holds the working copy. Row 0 is the header and each later row is one candidate. The
' edit controls show the selected row and copy their values back into it. BtnOK saves every row.
' 完成计划 also copies each hired candidate from 人才储备 into 人事档案 and closes the plan. Every query runs
' on FrmLogin.SystemCon.
Imports System.Data.OleDb
Public Class Frm人才录用
    ''' <summary>
    ''' Every handler reuses these two fields, so each reader must be closed before another handler
    ''' opens one.
    ''' </summary>
    Dim Cmd As OleDbCommand
    Dim Myreader As OleDbDataReader
    Private Sub 计划编号_ModalButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles 计划编号.ModalButtonClick
        Try
            Dim fm As Frm选择招聘计划 = New Frm选择招聘计划()
            If fm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                计划编号.Text = fm.C1FlexGrid1.Rows(fm.C1FlexGrid1.RowSel)("计划编号")
                计划名称.Text = fm.C1FlexGrid1.Rows(fm.C1FlexGrid1.RowSel)("计划名称")
                待聘岗位.Items.Clear()
                ' OleDb binds "?" placeholders by position, not by name, so the order of the
                ' AddWithValue calls must match the SQL.
                Cmd = New OleDbCommand("SELECT 待聘岗位 FROM 待聘岗位 WHERE 计划编号=?", FrmLogin.SystemCon)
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
    ''' <summary>
    ''' Reloads the grid whenever the position changes, and pulls the headcount for the plan and
    ''' position pair.
    ''' </summary>
    Private Sub 待聘岗位_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 待聘岗位.SelectedIndexChanged
        Try
            Cmd = New OleDbCommand("SELECT 招聘人数 FROM 待聘岗位 WHERE 计划编号=? AND 待聘岗位=?", FrmLogin.SystemCon)
            Cmd.Parameters.AddWithValue("@计划编号", 计划编号.Text)
            Cmd.Parameters.AddWithValue("@待聘岗位", 待聘岗位.Text)
            ' When no row matches, ExecuteScalar returns Nothing, not DBNull. That passes this
            ' check, and assigning Nothing clears the text.
            If Not IsDBNull(Cmd.ExecuteScalar) Then
                招聘人数.Text = Cmd.ExecuteScalar
            End If
            ' The row-change handler also uses the shared Cmd and Myreader. If it fired while rows
            ' are added, it would replace the reader this loop is reading.
            RemoveHandler C1FlexGrid1.RowColChange, AddressOf C1FlexGrid1_RowColChange
            ' Keeps only the header row, so data rows always start at index 1.
            C1FlexGrid1.Rows.Count = 1
            ' Only candidates whose 甄选结果 is '通过' are listed, and every later query and update
            ' repeats that filter.
            Cmd = New OleDbCommand("SELECT 招聘面试.录用日期,招聘面试.录用部门,招聘面试.录用岗位,招聘面试.是否录用,招聘面试.人员类别,人才储备.ID AS 人才储备ID,人才储备.人才编号,人才储备.姓名,人才储备.性别,人才储备.出生年月,人才储备.学历,人才储备.应聘岗位,人才储备.人才等级,人才储备.招聘来源 FROM 人才储备 INNER JOIN 招聘面试 ON 人才储备.ID=招聘面试.人才储备ID WHERE 招聘面试.计划编号=? AND 招聘面试.待聘岗位=? AND 甄选结果='通过'", FrmLogin.SystemCon) '取出应聘者信息
            Cmd.Parameters.AddWithValue("@计划编号", 计划编号.Text)
            Cmd.Parameters.AddWithValue("@待聘岗位", 待聘岗位.Text)
            Myreader = Cmd.ExecuteReader()
            While Myreader.Read
                C1FlexGrid1.Rows.Count += 1
                C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1)("人才储备ID") = Myreader("人才储备ID")
                C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1)("人才编号") = Myreader("人才编号")
                C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1)("姓名") = Myreader("姓名")
                C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1)("性别") = Myreader("性别")
                C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1)("出生年月") = Myreader("出生年月")
                C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1)("学历") = Myreader("学历")
                C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1)("应聘岗位") = Myreader("应聘岗位")
                C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1)("人才等级") = Myreader("人才等级")
                C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1)("招聘来源") = Myreader("招聘来源")
                If Not IsDBNull(Myreader("录用日期")) Then
                    C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1)("录用日期") = Myreader("录用日期")
                Else
                    ' A candidate with no saved date defaults to today as a short date string.
                    ' BtnOK later turns it back with CDate.
                    C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1)("录用日期") = Date.Today.ToShortDateString
                End If
                C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1)("录用部门") = Myreader("录用部门")
                C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1)("录用岗位") = Myreader("录用岗位")
                C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1)("人员类别") = Myreader("人员类别")
                C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1)("是否录用") = Myreader("是否录用")
            End While
            Myreader.Close()
            ' Clears the selection, so no row is treated as chosen until the user picks one after
            ' the handler is attached again.
            C1FlexGrid1.Row = -1
            AddHandler C1FlexGrid1.RowColChange, AddressOf C1FlexGrid1_RowColChange
        Catch ex As Exception
            If Myreader IsNot Nothing AndAlso Not Myreader.IsClosed Then Myreader.Close()
            MsgBox(ex.Message)
            RemoveHandler C1FlexGrid1.RowColChange, AddressOf C1FlexGrid1_RowColChange
            AddHandler C1FlexGrid1.RowColChange, AddressOf C1FlexGrid1_RowColChange
        End Try
    End Sub
    ''' <summary>
    ''' There is no Handles clause, so this runs only after AddHandler wires it, which means after a
    ''' position has been loaded.
    ''' </summary>
    Private Sub C1FlexGrid1_RowColChange(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            ' -1 means no selection and 0 is the header, so both are skipped.
            If C1FlexGrid1.RowSel > 0 Then '判断是否为标题行
                Cmd = New OleDbCommand("SELECT 甄选日期,甄选面试人,甄选意见 FROM 招聘面试 WHERE 计划编号=? AND 待聘岗位=? AND 甄选结果='通过' AND 人才储备ID=?", FrmLogin.SystemCon)
                Cmd.Parameters.AddWithValue("@计划编号", 计划编号.Text)
                Cmd.Parameters.AddWithValue("@待聘岗位", 待聘岗位.Text)
                Cmd.Parameters.AddWithValue("@人才储备ID", C1FlexGrid1.Rows(C1FlexGrid1.RowSel)("人才储备ID"))
                Myreader = Cmd.ExecuteReader()
                ' If no row matches, the previous candidate's 甄选 texts stay on screen.
                While Myreader.Read
                    甄选日期.Text = Myreader("甄选日期") & ""
                    甄选面试人.Text = Myreader("甄选面试人").ToString
                    甄选意见.Text = Myreader("甄选意见").ToString
                End While
                Myreader.Close()
                录用日期.Value = C1FlexGrid1.Rows(C1FlexGrid1.RowSel)("录用日期")
                录用部门.Value = C1FlexGrid1.Rows(C1FlexGrid1.RowSel)("录用部门")
                录用岗位.Text = C1FlexGrid1.Rows(C1FlexGrid1.RowSel)("录用岗位") & ""
                人员类别.Text = C1FlexGrid1.Rows(C1FlexGrid1.RowSel)("人员类别") & ""
                ' An undecided candidate leaves both radio boxes as they were.
                If Not IsDBNull(C1FlexGrid1.Rows(C1FlexGrid1.RowSel)("是否录用")) Then
                    录用.Checked = C1FlexGrid1.Rows(C1FlexGrid1.RowSel)("是否录用")
                    不录用.Checked = Not CBool(C1FlexGrid1.Rows(C1FlexGrid1.RowSel)("是否录用"))
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        Try
            ' The Short counter limits the grid to 32767 rows. Each row updates the one 招聘面试
            ' record keyed by plan, position and 人才储备ID.
            For i As Short = 1 To C1FlexGrid1.Rows.Count - 1
                Cmd = New OleDbCommand("UPDATE 招聘面试 SET 录用日期=?,录用部门=?,录用岗位=?,人员类别=?,是否录用=? WHERE 计划编号=? AND 待聘岗位=? AND 甄选结果='通过' AND 人才储备ID=?", FrmLogin.SystemCon)
                Cmd.Parameters.AddWithValue("@录用日期", CDate(C1FlexGrid1.Rows(i)("录用日期")))
                Cmd.Parameters.AddWithValue("@录用部门", C1FlexGrid1.Rows(i)("录用部门").ToString)
                Cmd.Parameters.AddWithValue("@录用岗位", C1FlexGrid1.Rows(i)("录用岗位").ToString)
                Cmd.Parameters.AddWithValue("@人员类别", C1FlexGrid1.Rows(i)("人员类别").ToString)
                ' A DBNull 是否录用 makes CBool throw and stops the loop. Earlier rows stay written
                ' because no transaction wraps them, and DialogResult is not set.
                Cmd.Parameters.AddWithValue("@是否录用", CBool(C1FlexGrid1.Rows(i)("是否录用")))
                Cmd.Parameters.AddWithValue("@计划编号", 计划编号.Text)
                Cmd.Parameters.AddWithValue("@待聘岗位", 待聘岗位.Text)
                Cmd.Parameters.AddWithValue("@人才储备ID", C1FlexGrid1.Rows(i)("人才储备ID"))
                Cmd.ExecuteNonQuery()
            Next
            ' Setting DialogResult closes the form when it is shown modally.
            Me.DialogResult = DialogResult.OK
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' The list is rebuilt on every drop-down from 基础资料 rows tagged '岗位', in 排序 order.
    ''' </summary>
    Private Sub 录用岗位_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles 录用岗位.DropDown
        Try
            录用岗位.Items.Clear()
            Cmd = New OleDbCommand("SELECT 项目值 FROM 基础资料 WHERE 选项卡='岗位' ORDER BY 排序 ASC", FrmLogin.SystemCon)
            Myreader = Cmd.ExecuteReader()
            While Myreader.Read
                录用岗位.Items.Add(Myreader("项目值"))
            End While
            Myreader.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub flex_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles 录用部门.LostFocus, 录用岗位.LostFocus, 录用日期.LostFocus, 人员类别.LostFocus
        Try
            ' sender is late-bound, so its Name picks the grid column and its Text is stored
            ' there. For example, leaving 录用岗位 writes that control's text into column 录用岗位 of the
            ' selected row.
            If C1FlexGrid1.RowSel > 0 Then '判断是否为标题行
                C1FlexGrid1.Rows(C1FlexGrid1.RowSel)(sender.name) = sender.[text]
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub 录用_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 录用.CheckedChanged
        Try
            If C1FlexGrid1.RowSel > 0 Then '判断是否为标题行
                ' Stores "True" or "False" as a string, which the CBool calls in the save paths
                ' convert back.
                C1FlexGrid1.Rows(C1FlexGrid1.RowSel)("是否录用") = 录用.Checked.ToString
                Panel1.Enabled = 录用.Checked
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub Frm人员录用_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            录用部门.DropDownFormClassName = Application.ProductName & ".DropDownForm"
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Unchecking does nothing. Checking again repeats the whole transfer, including the inserts
    ''' into 人事档案.
    ''' </summary>
    Private Sub 完成计划_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles 完成计划.CheckedChanged
        Try
            If 完成计划.Checked Then
                ' On Cancel, or on any failed check below, the box stays checked but nothing is
                ' written.
                If MsgBox("确定完成本次招聘计划？", MsgBoxStyle.Information + MsgBoxStyle.OkCancel) = MsgBoxResult.Cancel Then
                    Exit Sub
                End If
                Dim bool As Boolean = True
                ' Comparing with True just tests for an empty string. These checks read the edit
                ' controls, which show only the selected row, not every grid row.
                If bool = (录用部门.Text = "") Then MsgBox("录用部门不用为空！", MsgBoxStyle.Exclamation) : Exit Sub
                If bool = (录用岗位.Text = "") Then MsgBox("录用岗位不用为空！", MsgBoxStyle.Exclamation) : Exit Sub
                If bool = (人员类别.Text = "") Then MsgBox("人员类别不用为空！", MsgBoxStyle.Exclamation) : Exit Sub
                For i As Short = 1 To C1FlexGrid1.Rows.Count - 1
                    ' Unlike BtnOK, this update leaves 人员类别 in 招聘面试 unchanged. That value is still
                    ' copied into 人事档案 below.
                    Cmd = New OleDbCommand("UPDATE 招聘面试 SET 录用日期=?,录用部门=?,录用岗位=?,是否录用=? WHERE 计划编号=? AND 待聘岗位=? AND 甄选结果='通过' AND 人才储备ID=?", FrmLogin.SystemCon)
                    Cmd.Parameters.AddWithValue("@录用日期", CDate(C1FlexGrid1.Rows(i)("录用日期")))
                    Cmd.Parameters.AddWithValue("@录用部门", C1FlexGrid1.Rows(i)("录用部门").ToString)
                    Cmd.Parameters.AddWithValue("@录用岗位", C1FlexGrid1.Rows(i)("录用岗位").ToString)
                    Cmd.Parameters.AddWithValue("@是否录用", CBool(C1FlexGrid1.Rows(i)("是否录用")))
                    Cmd.Parameters.AddWithValue("@计划编号", 计划编号.Text)
                    Cmd.Parameters.AddWithValue("@待聘岗位", 待聘岗位.Text)
                    Cmd.Parameters.AddWithValue("@人才储备ID", C1FlexGrid1.Rows(i)("人才储备ID"))
                    Cmd.ExecuteNonQuery()
                    ' Only rows marked as hired go on to be copied into 人事档案.
                    If Not CBool(C1FlexGrid1.Rows(i)("是否录用")) Then Continue For
                    Cmd = New OleDbCommand("SELECT 姓名,性别,出生年月,婚姻状况,政治面貌,民族,健康状况,籍贯,学历,毕业学校,专业,身份证号,爱好,特长,电子邮件,联系地址,联系电话 FROM 人才储备 WHERE ID=?", FrmLogin.SystemCon)
                    Cmd.Parameters.AddWithValue("@ID", C1FlexGrid1.Rows(i)("人才储备ID"))
                    Myreader = Cmd.ExecuteReader()
                    While Myreader.Read
                        Cmd = New OleDbCommand("INSERT INTO 人事档案(职员代码,合同签订日,部门,岗位,职员姓名,性别,出生年月,婚姻状况,政治面貌,民族,健康状况,籍贯,学历,毕业学校,专业,身份证号,爱好,特长,电子邮件,家庭地址,电话,人员类别) VALUES (?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)", FrmLogin.SystemCon)
                        ' The staff code is "N" followed by the talent number, so 人才编号 0012
                        ' becomes N0012.
                        Cmd.Parameters.AddWithValue("@职员代码", "N" & C1FlexGrid1.Rows(i)("人才编号").ToString)
                        Cmd.Parameters.AddWithValue("@合同签订日", C1FlexGrid1.Rows(i)("录用日期").ToString)
                        Cmd.Parameters.AddWithValue("@部门", C1FlexGrid1.Rows(i)("录用部门").ToString)
                        Cmd.Parameters.AddWithValue("@岗位", C1FlexGrid1.Rows(i)("录用岗位").ToString)
                        ' The values bind by position, so 联系地址 fills 家庭地址 and 联系电话 fills 电话.
                        ' Together with the four values above and 人员类别 below, they fill all 22
                        ' placeholders.
                        For Each field As String In New String() {"姓名", "性别", "出生年月", "婚姻状况", "政治面貌", "民族", "健康状况", "籍贯", "学历", "毕业学校", "专业", "身份证号", "爱好", "特长", "电子邮件", "联系地址", "联系电话"}
                            Cmd.Parameters.AddWithValue("@" & field, Myreader(field))
                        Next
                        Cmd.Parameters.AddWithValue("@人员类别", C1FlexGrid1.Rows(i)("人员类别").ToString)
                        Cmd.ExecuteNonQuery()
                    End While
                    Myreader.Close()
                Next
                ' The plan is marked complete only after every row has been processed without an
                ' exception.
                Cmd = New OleDbCommand("UPDATE 招聘计划 SET 完成计划=True WHERE 计划编号=?", FrmLogin.SystemCon)
                Cmd.Parameters.AddWithValue("@计划编号", 计划编号.Text)
                Cmd.ExecuteNonQuery()
                MsgBox("已完成招聘计划,并将录用人员转入人事档案！", MsgBoxStyle.Information)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub 人员类别_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles 人员类别.DropDown
        Try
            人员类别.Items.Clear()
            ' Same pattern as 录用岗位_DropDown, using the '人员类别' rows of 基础资料.
            Cmd = New OleDbCommand("SELECT 项目值 FROM 基础资料 WHERE 选项卡='人员类别' ORDER BY 排序 ASC", FrmLogin.SystemCon)
            Myreader = Cmd.ExecuteReader()
            While Myreader.Read
                人员类别.Items.Add(Myreader("项目值"))
            End While
            Myreader.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub 甄选意见_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles 甄选意见.Enter, 甄选意见.Enter, 甄选面试人.Enter
        Try
            ' Passes the window handle of the control being entered to FrmMdi.ChangeControlIme.
            FrmMdi.ChangeControlIme(sender.Handle)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
