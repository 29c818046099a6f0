' An edit dialog for one recruitment plan and its grid of open positions. When the caller sets ID,
' Load reads that plan row by ID into the controls, then reads its position rows into the grid by
' the plan number it just loaded. With no ID, the dialog starts blank and the registrant comes
' from the main window's operator. OK validates the input and rejects a plan number already used
' by another plan. Inside one transaction it then inserts or updates the plan, deletes the
' position rows under the old number and inserts every grid row again. Every handler reuses the
' Cmd and Myreader fields, and OldNo links Load to the save.
Imports System.Data.OleDb
Public Class Frm招聘计划
    Inherits C1.Win.C1Ribbon.C1RibbonForm
    ''' <summary>
    ''' Each handler replaces these two before use, and closes the reader before building the next
    ''' command on FrmLogin.SystemCon.
    ''' </summary>
    Private Cmd As OleDbCommand
    Private Myreader As OleDbDataReader
    ''' <summary>
    ''' Set by the caller before the form loads. Empty means a new plan is inserted; otherwise it is
    ''' the key of the row that Load reads and that OK updates.
    ''' </summary>
    Friend ID As String
    ''' <summary>
    ''' The plan number as loaded. It stays Nothing for a new plan, which the `&amp; ""` uses turn
    ''' into an empty string.
    ''' </summary>
    Private OldNo As String
    ''' <summary>
    ''' Row 0 is the grid's header row, so new rows are appended after the data rows. Each gets
    ''' blank text, a head count of "0" and today's date.
    ''' </summary>
    Private Sub BtnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAdd.Click
        Try
            C1FlexGrid1.Rows.Count += 1
            C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1).Item("用工部门") = ""
            C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1).Item("待聘岗位") = ""
            C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1).Item("招聘人数") = "0"
            C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1).Item("用工日期") = Today
            C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1).Item("岗位要求") = ""
            C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1).Item("备注") = ""
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Frm招聘计划_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' The department column's drop-down editor is given a form class name built from the
            ' application's product name.
            Me.用工部门.DropDownFormClassName = Application.ProductName & ".DropDownForm"
            ' Grid columns 0 and 1 edit through these two controls instead of plain text cells.
            C1FlexGrid1.Cols(0).Editor = Me.用工部门
            C1FlexGrid1.Cols(1).Editor = Me.岗位
            If ID <> "" Then
                Cmd = New OleDbCommand("SELECT * FROM 招聘计划 WHERE ID=?", FrmLogin.SystemCon)
                Cmd.Parameters.AddWithValue("?", ID)
                Myreader = Cmd.ExecuteReader
                While Myreader.Read
                    ' OldNo is captured here so the save can exclude this plan from the duplicate
                    ' check and find its old position rows.
                    If Not IsDBNull(Myreader.Item("计划编号")) Then Me.OldNo = Myreader.Item("计划编号") : 计划编号.Text = Myreader.Item("计划编号")
                    If Not IsDBNull(Myreader.Item("计划名称")) Then 计划名称.Text = Myreader.Item("计划名称")
                    If Not IsDBNull(Myreader.Item("招聘方式")) Then 招聘方式.Text = Myreader.Item("招聘方式")
                    If Not IsDBNull(Myreader.Item("招聘事由")) Then 招聘事由.Text = Myreader.Item("招聘事由")
                    If Not IsDBNull(Myreader.Item("招聘说明")) Then 招聘说明.Text = Myreader.Item("招聘说明")
                    If Not IsDBNull(Myreader.Item("备注")) Then 备注.Text = Myreader.Item("备注")
                    If Not IsDBNull(Myreader.Item("招聘分类")) Then 招聘分类.Text = Myreader.Item("招聘分类")
                    If Not IsDBNull(Myreader.Item("登记人")) Then 登记人.Text = Myreader.Item("登记人")
                    If Not IsDBNull(Myreader.Item("招聘地址")) Then 招聘地址.Text = Myreader.Item("招聘地址")
                    If Not IsDBNull(Myreader.Item("费用预算")) Then 费用预算.Value = Myreader.Item("费用预算")
                    If Not IsDBNull(Myreader.Item("实际费用")) Then 实际费用.Value = Myreader.Item("实际费用")
                    ' A checked date picker marks a stored date, and a null date leaves it
                    ' unchecked. The save turns an unchecked picker into NULL.
                    If Not IsDBNull(Myreader.Item("开始日期")) Then 开始日期.Checked = True : 开始日期.Value = Myreader.Item("开始日期")
                    If Not IsDBNull(Myreader.Item("完成日期")) Then 完成日期.Checked = True : 完成日期.Value = Myreader.Item("完成日期")
                    If Not IsDBNull(Myreader.Item("登记日期")) Then 登记日期.Checked = True : 登记日期.Value = Myreader.Item("登记日期")
                    ' Both Enabled and Checked follow the stored flag, so the box can only be
                    ' switched when the plan is already marked complete. The change handler is not
                    ' attached yet, so this does not prompt.
                    If Not IsDBNull(Myreader.Item("完成计划")) Then 完成计划.Enabled = Myreader.Item("完成计划") : 完成计划.Checked = Myreader.Item("完成计划")
                End While
                Myreader.Close()
                ' The position rows are keyed by plan number, not by ID, so this uses the number
                ' that was just loaded.
                Cmd = New OleDbCommand("SELECT * FROM 待聘岗位 WHERE 计划编号=?", FrmLogin.SystemCon)
                Cmd.Parameters.AddWithValue("?", 计划编号.Text)
                Myreader = Cmd.ExecuteReader
                While Myreader.Read
                    C1FlexGrid1.Rows.Count += 1
                    C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1).Item("用工部门") = Myreader.Item("用工部门")
                    C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1).Item("待聘岗位") = Myreader.Item("待聘岗位")
                    C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1).Item("招聘人数") = Myreader.Item("招聘人数")
                    C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1).Item("用工日期") = Myreader.Item("用工日期")
                    C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1).Item("岗位要求") = Myreader.Item("岗位要求")
                    C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1).Item("备注") = Myreader.Item("备注")
                End While
                Myreader.Close()
            Else
                登记人.Text = FrmMdi.操作员.Text
            End If
            ' The handler is attached only after the stored values are loaded, so filling the form
            ' never fires the completion prompt.
            AddHandler Me.完成计划.CheckedChanged, AddressOf 完成计划_CheckedChanged
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub BtnDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDel.Click
        Try
            ' RowSel 0 is the header row, and the check keeps it from being removed.
            If C1FlexGrid1.RowSel > 0 Then C1FlexGrid1.Rows.Remove(C1FlexGrid1.RowSel)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' These three combo boxes share this handler through late binding on sender. Each drop-down
    ''' clears the list and reloads it from 基础资料, using the control's Name as the 选项卡 key and
    ''' ordering by 排序.
    ''' </summary>
    Private Sub Combo_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles 招聘方式.DropDown, 岗位.DropDown, 招聘分类.DropDown
        Try
            sender.Items.Clear()
            Cmd = New OleDbCommand("SELECT 项目值 FROM 基础资料 WHERE 选项卡=? ORDER BY 排序 ASC", FrmLogin.SystemCon)
            Cmd.Parameters.AddWithValue("?", sender.name)
            Myreader = Cmd.ExecuteReader()
            While (Myreader.Read())
                sender.Items.Add(Myreader("项目值"))
            End While
            Myreader.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        Dim Tran As OleDbTransaction = Nothing
        Try
            Dim StrSD As String, StrED As String, StrRD As String
            ' This parses as (Text = "") = True, so it is just an emptiness test.
            If 计划编号.Text = "" = True Then MsgBox("计划编号不能为空！", MsgBoxStyle.Exclamation) : Exit Sub
            If 计划名称.Text = "" = True Then MsgBox("计划名称不能为空！", MsgBoxStyle.Exclamation) : Exit Sub
            If 招聘方式.Text = "" = True Then MsgBox("招聘方式不能为空！", MsgBoxStyle.Exclamation) : Exit Sub
            ' A count of 1 means only the header row is left, so there are no positions.
            If C1FlexGrid1.Rows.Count = 1 = True Then MsgBox("待聘岗位不能为空！", MsgBoxStyle.Exclamation) : Exit Sub
            ' The duplicate check ignores the plan's own loaded number. Editing plan "A" with the
            ' number unchanged finds no row and passes. Changing "A" to "B" while another plan "B"
            ' exists finds "B" and aborts. For a new plan OldNo is "", so any match is rejected.
            Cmd = New OleDbCommand("SELECT 计划编号 FROM 招聘计划 WHERE 计划编号=? AND 计划编号<>?", FrmLogin.SystemCon)
            Cmd.Parameters.AddWithValue("?", 计划编号.Text)
            Cmd.Parameters.AddWithValue("?", Me.OldNo & "")
            If IsNothing(Cmd.ExecuteScalar) = False Then MsgBox("计划编号""" & 计划编号.Text & """已存在！", MsgBoxStyle.Exclamation) : Exit Sub
            ' An unchecked picker leaves its string Nothing, which NullIfEmpty turns into DBNull.
            If 开始日期.Checked Then StrSD = 开始日期.Value.ToShortDateString()
            If 完成日期.Checked Then StrED = 完成日期.Value.ToShortDateString()
            If 登记日期.Checked Then StrRD = 登记日期.Value.ToShortDateString()
            ' The transaction begins only after all validation, so the early exits above have
            ' nothing to roll back.
            Tran = FrmLogin.SystemCon.BeginTransaction()
            If ID = "" Then
                ' The insert does not set 完成计划, so a new plan gets whatever the table supplies for
                ' that column.
                Cmd = New OleDbCommand("INSERT INTO 招聘计划(计划编号,计划名称,招聘方式,招聘事由,招聘说明,备注,招聘地址,实际费用,招聘分类,登记人,费用预算,开始日期,完成日期,登记日期) VALUES (?,?,?,?,?,?,?,?,?,?,?,?,?,?)", _
                                       FrmLogin.SystemCon)
                Cmd.Transaction = Tran
                Cmd.Parameters.AddWithValue("?", 计划编号.Text)
                Cmd.Parameters.AddWithValue("?", 计划名称.Text)
                Cmd.Parameters.AddWithValue("?", 招聘方式.Text)
                Cmd.Parameters.AddWithValue("?", 招聘事由.Text)
                Cmd.Parameters.AddWithValue("?", 招聘说明.Text)
                Cmd.Parameters.AddWithValue("?", 备注.Text)
                Cmd.Parameters.AddWithValue("?", 招聘地址.Text)
                Cmd.Parameters.AddWithValue("?", NullIfEmpty(实际费用.Text))
                Cmd.Parameters.AddWithValue("?", 招聘分类.Text)
                Cmd.Parameters.AddWithValue("?", 登记人.Text)
                Cmd.Parameters.AddWithValue("?", NullIfEmpty(费用预算.Text))
                Cmd.Parameters.AddWithValue("?", NullIfEmpty(StrSD))
                Cmd.Parameters.AddWithValue("?", NullIfEmpty(StrED))
                Cmd.Parameters.AddWithValue("?", NullIfEmpty(StrRD))
                Cmd.ExecuteNonQuery()
            Else
                Cmd = New OleDbCommand("UPDATE 招聘计划 SET 计划编号=?,计划名称=?,招聘方式=?,招聘事由=?,招聘说明=?,备注=?,完成计划=?,招聘地址=?,招聘分类=?,登记人=?,费用预算=?,实际费用=?,开始日期=?,完成日期=?,登记日期=? WHERE ID=?", _
                                       FrmLogin.SystemCon)
                Cmd.Transaction = Tran
                Cmd.Parameters.AddWithValue("?", 计划编号.Text)
                Cmd.Parameters.AddWithValue("?", 计划名称.Text)
                Cmd.Parameters.AddWithValue("?", 招聘方式.Text)
                Cmd.Parameters.AddWithValue("?", 招聘事由.Text)
                Cmd.Parameters.AddWithValue("?", 招聘说明.Text)
                Cmd.Parameters.AddWithValue("?", 备注.Text)
                Cmd.Parameters.AddWithValue("?", 完成计划.Checked)
                Cmd.Parameters.AddWithValue("?", 招聘地址.Text)
                Cmd.Parameters.AddWithValue("?", 招聘分类.Text)
                Cmd.Parameters.AddWithValue("?", 登记人.Text)
                Cmd.Parameters.AddWithValue("?", NullIfEmpty(费用预算.Text))
                Cmd.Parameters.AddWithValue("?", NullIfEmpty(实际费用.Text))
                Cmd.Parameters.AddWithValue("?", NullIfEmpty(StrSD))
                Cmd.Parameters.AddWithValue("?", NullIfEmpty(StrED))
                Cmd.Parameters.AddWithValue("?", NullIfEmpty(StrRD))
                Cmd.Parameters.AddWithValue("?", ID)
                Cmd.ExecuteNonQuery()
                ' The positions are rewritten. Rows under the previously loaded number are deleted
                ' here, and every grid row is inserted again below.
                Cmd = New OleDbCommand("DELETE * FROM 待聘岗位 WHERE 计划编号=?", FrmLogin.SystemCon)
                Cmd.Transaction = Tran
                ' OldNo is used, not the edited number, so renaming a plan still deletes the rows
                ' stored under its previous number.
                Cmd.Parameters.AddWithValue("?", Me.OldNo & "")
                Cmd.ExecuteNonQuery()
            End If
            ' The loop starts at 1 to skip the header row. Each row is stored under the current
            ' plan number, which may be a new one.
            For I As Short = 1 To C1FlexGrid1.Rows.Count - 1
                Cmd = New OleDbCommand("INSERT INTO 待聘岗位(计划编号,用工部门,待聘岗位,招聘人数,用工日期,岗位要求,备注) VALUES (?,?,?,?,?,?,?)", _
                                       FrmLogin.SystemCon)
                Cmd.Transaction = Tran
                Cmd.Parameters.AddWithValue("?", 计划编号.Text)
                Cmd.Parameters.AddWithValue("?", C1FlexGrid1.Rows(I).Item("用工部门") & "")
                Cmd.Parameters.AddWithValue("?", C1FlexGrid1.Rows(I).Item("待聘岗位") & "")
                ' A blank head count or date becomes NULL rather than an empty string.
                Cmd.Parameters.AddWithValue("?", NullIfEmpty(C1FlexGrid1.Rows(I).Item("招聘人数").ToString()))
                Cmd.Parameters.AddWithValue("?", NullIfEmpty(C1FlexGrid1.Rows(I).Item("用工日期") & ""))
                Cmd.Parameters.AddWithValue("?", C1FlexGrid1.Rows(I).Item("岗位要求") & "")
                Cmd.Parameters.AddWithValue("?", C1FlexGrid1.Rows(I).Item("备注") & "")
                Cmd.ExecuteNonQuery()
            Next
            ' The statements commit together. An error partway through rolls back the earlier
            ' writes and keeps the form open.
            Tran.Commit()
            ' Setting DialogResult closes the dialog and reports success to the caller.
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
            ' After Commit the transaction's Connection is Nothing, so an error raised after
            ' committing skips the rollback. It is also skipped when the transaction was never
            ' started.
            If Tran IsNot Nothing AndAlso Tran.Connection IsNot Nothing Then Tran.Rollback()
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Eight text and number fields share this Enter handler. Each one passes its window handle to
    ''' FrmMdi.ChangeControlIme.
    ''' </summary>
    Private Sub 实际费用_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles 计划编号.Enter, 计划名称.Enter, 费用预算.Enter, 招聘事由.Enter, 招聘说明.Enter, 备注.Enter, 招聘地址.Enter, 实际费用.Enter
        Try
            FrmMdi.ChangeControlIme(sender.Handle)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' This is wired in Load, not through Handles. Checking the box asks for confirmation;
    ''' answering No exits while the box stays checked, so the panel and buttons stay as they were.
    ''' Answering Yes disables editing, and unchecking always re-enables it.
    ''' </summary>
    Private Sub 完成计划_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            If 完成计划.Checked = True Then
                If MsgBox("计划已完成,是否重新设置计划？", MsgBoxStyle.Information + MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
            End If
            Me.Panel1.Enabled = Not 完成计划.Checked
            BtnAdd.Enabled = Not 完成计划.Checked
            BtnDel.Enabled = Not 完成计划.Checked
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Both Nothing and "" map to DBNull, so empty fields are stored as NULL, not as empty text.
    ''' </summary>
    Private Function NullIfEmpty(ByVal Value As String) As Object
        If String.IsNullOrEmpty(Value) Then Return DBNull.Value
        Return Value
    End Function
End Class
