' A dialog that creates or edits rows of 合同管理 over the shared OLE DB connection
' FrmLogin.SystemCon. When ID is set before Load, one record joined with its 人事档案 row is read into
' the grid and the date, 合同类型 and 备注 controls, and adding or removing rows is turned off. When ID
' is empty, rows come from the Frm人员选择 dialog instead. BtnOK_Click writes inserts or one update,
' then copies values onto each row's 人事档案 record, all in one transaction. A picker's Checked state
' decides whether its date is saved or stored as DBNull through 日期参数.
Imports System.Data.OleDb

Public Class Frm合同管理
    ''' <summary>
    ''' Cmd and Myreader are shared by Load, 合同类型_DropDown and BtnOK_Click; the Catch blocks close a
    ''' reader left open so the connection can run later commands.
    ''' </summary>
    Dim Cmd As OleDb.OleDbCommand
    Dim Myreader As OleDb.OleDbDataReader
    ''' <summary>
    ''' Set by the caller before the form loads: empty means a new entry, otherwise the 合同管理.ID to
    ''' edit; Load and BtnOK_Click both branch on it.
    ''' </summary>
    Friend ID As String
    Private Sub Frm合同管理_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim Greader As OleDbDataReader = Nothing
        Try
            If ID <> "" Then
                Cmd = New OleDbCommand("SELECT 合同管理.ID,合同管理.人事档案ID,合同管理.合同编号,合同管理.合同类型,合同管理.签订日期,合同管理.生效日期,合同管理.终止日期,合同管理.合同状态,合同管理.备注,人事档案.职员代码 AS 职员代码,人事档案.职员姓名 AS 职员姓名,人事档案.部门 AS 部门 FROM 人事档案 INNER JOIN 合同管理 ON 人事档案.ID=合同管理.人事档案ID WHERE 合同管理.ID=?", FrmLogin.SystemCon)
                Cmd.Parameters.AddWithValue("?", ID)
                Myreader = Cmd.ExecuteReader
                ' Each result row appends one grid row; the WHERE is on ID, so the controls
                ' outside the grid end up holding the values of the last row read.
                While Myreader.Read
                    C1FlexGrid1.Rows.Count += 1
                    C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1).Item("人事档案ID") = Myreader("人事档案ID")
                    ' This local Cmd shadows the field and re-reads 职员代码, 职员姓名 and 部门 by the row's
                    ' 人事档案ID.
                    Dim Cmd As New OleDbCommand("SELECT 职员代码,职员姓名,部门 FROM 人事档案 WHERE ID=?", FrmLogin.SystemCon)
                    Cmd.Parameters.AddWithValue("?", Myreader("人事档案ID").ToString)
                    Greader = Cmd.ExecuteReader
                    While Greader.Read
                        C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1).Item("职员代码") = Greader("职员代码")
                        C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1).Item("职员姓名") = Greader("职员姓名")
                        C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1).Item("部门") = Greader("部门")
                    End While
                    Greader.Close()
                    C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1).Item("合同状态") = Myreader("合同状态")
                    C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1).Item("合同编号") = Myreader("合同编号")
                    合同类型.Text = Myreader("合同类型").ToString
                    备注.Text = Myreader("备注").ToString
                    ' Checked is only set for non-null dates; BtnOK_Click later treats an
                    ' unchecked picker as a null date.
                    If Not IsDBNull(Myreader("签订日期")) Then
                        签订日期.Checked = True
                        签订日期.Value = Myreader("签订日期")
                    End If
                    If Not IsDBNull(Myreader("生效日期")) Then
                        生效日期.Checked = True
                        生效日期.Value = Myreader("生效日期")
                    End If
                    If Not IsDBNull(Myreader("终止日期")) Then
                        终止日期.Checked = True
                        终止日期.Value = Myreader("终止日期")
                    End If

                    ' This affects only the grid display: a 终止日期 before today shows 到期 while the
                    ' stored 合同状态 stays as it is.
                    If Not IsDBNull(Myreader("终止日期")) Then
                        If CDate(Myreader("终止日期")) < Date.Today Then
                            C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1).Item("合同状态") = "到期"
                        End If
                    End If
                End While
                Myreader.Close()

                ' Editing works on the single loaded row, which the update in BtnOK_Click reads as
                ' row 1, so adding or deleting rows is disabled.
                BtnAdd.Enabled = False
                BtnDel.Enabled = False

                ' 日期_ValueChanged is then called directly so 合同期限 reflects the loaded dates.
                C1FlexGrid1.Cols("合同编号").StyleNew.BackColor = Color.White
                日期_ValueChanged(sender, e)
            End If
        Catch ex As Exception
            If Myreader IsNot Nothing AndAlso Not Myreader.IsClosed Then Myreader.Close()
            If Greader IsNot Nothing AndAlso Not Greader.IsClosed Then Greader.Close()
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub BtnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAdd.Click
        Try
            ' With Multi set, every row marked 选中 on OK becomes a new grid row with status 未签 and
            ' an empty 合同编号 for the user to fill in.
            Using Dlg As New Frm人员选择
            Dlg.Multi = True
            If Dlg.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' Rows start at 1 here and in BtnOK_Click, so row 0 is never read as data; the
                ' Int16 counter overflows past 32767 rows.
                For i As Int16 = 1 To Dlg.C1FlexGrid1.Rows.Count - 1
                    If Dlg.C1FlexGrid1.Rows(i).Item("选中") = True Then
                        C1FlexGrid1.Rows.Count += 1
                        C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1).Item("人事档案ID") = Dlg.C1FlexGrid1.Rows(i).Item("ID")
                        C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1).Item("职员代码") = Dlg.C1FlexGrid1.Rows(i).Item("职员代码")
                        C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1).Item("职员姓名") = Dlg.C1FlexGrid1.Rows(i).Item("职员姓名")
                        C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1).Item("部门") = Dlg.C1FlexGrid1.Rows(i).Item("部门")
                        C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1).Item("合同状态") = "未签"
                        C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1).Item("合同编号") = ""
                    End If
                Next
            End If
            End Using
            C1FlexGrid1.Cols("合同编号").StyleNew.BackColor = Color.White

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 合同类型_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles 合同类型.DropDown
        Try
            ' sender is late-bound, and the list is rebuilt on each drop-down; the control's own
            ' name is the 选项卡 key, so a control named 合同类型 lists 项目值 rows with that 选项卡, in 排序
            ' order.
            sender.Items.Clear()
            Cmd = New OleDbCommand("SELECT 项目值 FROM 基础资料 WHERE 选项卡=? ORDER BY 排序 ASC", FrmLogin.SystemCon)
            Cmd.Parameters.AddWithValue("?", CStr(sender.name))
            Myreader = Cmd.ExecuteReader
            While Myreader.Read
                sender.Items.Add(Myreader("项目值"))
            End While
            Myreader.Close()
        Catch ex As Exception
            If Myreader IsNot Nothing AndAlso Not Myreader.IsClosed Then Myreader.Close()
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The term is a plain difference of calendar years, ignoring month and day: a 生效日期 late in one
    ''' year and a 终止日期 early the next gives 1. Either picker unchecked gives empty text, which
    ''' makes BtnOK_Click skip the 合同年限 update.
    ''' </summary>
    Private Sub 日期_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles 生效日期.ValueChanged, 终止日期.ValueChanged
        Try
            If 生效日期.Checked And 终止日期.Checked Then
                合同期限.Text = 终止日期.Value.Year - 生效日期.Value.Year
            Else
                合同期限.Text = ""
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub BtnDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDel.Click
        Try
            ' Only the grid row at RowSel is removed; nothing is written to the database until
            ' BtnOK_Click.
            C1FlexGrid1.Rows.Remove(C1FlexGrid1.RowSel)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        Dim Tran As OleDbTransaction = Nothing
        Try
            ' These strings stay Nothing for unchecked pickers, which 日期参数 turns into DBNull;
            ' checked dates are sent as short-date text in the current culture's format.
            Dim str签订 As String
            Dim str生效 As String
            Dim str终止 As String
            If 签订日期.Checked Then
                str签订 = 签订日期.Value.ToShortDateString
            End If
            If 生效日期.Checked Then
                str生效 = 生效日期.Value.ToShortDateString
            End If
            If 终止日期.Checked Then
                str终止 = 终止日期.Value.ToShortDateString
            End If

            ' Every command below sets Transaction to Tran; any exception rolls all of them back,
            ' and the dialog stays open because DialogResult is set only after Commit.
            Tran = FrmLogin.SystemCon.BeginTransaction()
            If ID = "" Then
                ' One 合同管理 row per grid row, all sharing the same 合同类型, dates and 备注; 合同状态 is
                ' written as 已签 whatever the grid shows.
                For i As Int16 = 1 To C1FlexGrid1.Rows.Count - 1
                    Cmd = New OleDbCommand("INSERT INTO 合同管理(人事档案ID,合同编号,合同类型,签订日期,生效日期,终止日期,合同状态,备注) VALUES (?,?,?,?,?,?,'已签',?)", FrmLogin.SystemCon)
                    Cmd.Transaction = Tran
                    ' OleDb parameters are positional, so the AddWithValue order must match the
                    ' order of the ? marks in the SQL text.
                    Cmd.Parameters.AddWithValue("?", C1FlexGrid1.Rows(i).Item("人事档案ID").ToString)
                    Cmd.Parameters.AddWithValue("?", C1FlexGrid1.Rows(i).Item("合同编号").ToString)
                    Cmd.Parameters.AddWithValue("?", 合同类型.Text)
                    Cmd.Parameters.AddWithValue("?", 日期参数(str签订))
                    Cmd.Parameters.AddWithValue("?", 日期参数(str生效))
                    Cmd.Parameters.AddWithValue("?", 日期参数(str终止))
                    Cmd.Parameters.AddWithValue("?", 备注.Text)
                    Cmd.ExecuteNonQuery()
                Next

            Else
                Cmd = New OleDbCommand("UPDATE 合同管理 SET 签订日期=?,生效日期=?,终止日期=?,合同编号=?,合同类型=?,备注=? WHERE ID=?", FrmLogin.SystemCon)
                Cmd.Transaction = Tran
                Cmd.Parameters.AddWithValue("?", 日期参数(str签订))
                Cmd.Parameters.AddWithValue("?", 日期参数(str生效))
                Cmd.Parameters.AddWithValue("?", 日期参数(str终止))
                ' The update takes 合同编号 from grid row 1 only, the row Load filled.
                Cmd.Parameters.AddWithValue("?", C1FlexGrid1.Rows(1).Item("合同编号").ToString)
                Cmd.Parameters.AddWithValue("?", 合同类型.Text)
                Cmd.Parameters.AddWithValue("?", 备注.Text)
                Cmd.Parameters.AddWithValue("?", ID)
                Cmd.ExecuteNonQuery()
            End If

            ' Each grid row's 人事档案 record then receives the term and the signing and end dates
            ' that are set; an empty 合同期限 or unchecked picker leaves that column untouched.
            For i As Int16 = 1 To C1FlexGrid1.Rows.Count - 1
                If 合同期限.Text <> "" Then
                    Cmd = New OleDbCommand("UPDATE 人事档案 SET 合同年限=? WHERE ID=?", FrmLogin.SystemCon)
                    Cmd.Transaction = Tran
                    Cmd.Parameters.AddWithValue("?", 合同期限.Text)
                    Cmd.Parameters.AddWithValue("?", C1FlexGrid1.Rows(i).Item("人事档案ID").ToString)
                    Cmd.ExecuteNonQuery()
                End If

                If 签订日期.Checked Then
                    Cmd = New OleDbCommand("UPDATE 人事档案 SET 合同签订日=? WHERE ID=?", FrmLogin.SystemCon)
                    Cmd.Transaction = Tran
                    ' The picker's displayed Text is sent here, not str签订, so the stored value
                    ' follows the picker's display format.
                    Cmd.Parameters.AddWithValue("?", 签订日期.Text)
                    Cmd.Parameters.AddWithValue("?", C1FlexGrid1.Rows(i).Item("人事档案ID").ToString)
                    Cmd.ExecuteNonQuery()
                End If

                If 终止日期.Checked Then
                    Cmd = New OleDbCommand("UPDATE 人事档案 SET 合同到期日=? WHERE ID=?", FrmLogin.SystemCon)
                    Cmd.Transaction = Tran
                    Cmd.Parameters.AddWithValue("?", 终止日期.Text)
                    Cmd.Parameters.AddWithValue("?", C1FlexGrid1.Rows(i).Item("人事档案ID").ToString)
                    Cmd.ExecuteNonQuery()
                End If
            Next
            Tran.Commit()
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
            If Tran IsNot Nothing Then Tran.Rollback()
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 备注_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles 备注.Enter
        FrmMdi.ChangeControlIme(sender.Handle)
    End Sub

    ''' <summary>
    ''' Nothing or an empty string becomes DBNull.Value so the column is stored as null; any other
    ''' string is passed on for the provider to convert.
    ''' </summary>
    Private Shared Function 日期参数(ByVal value As String) As Object
        If String.IsNullOrEmpty(value) Then Return DBNull.Value
        Return value
    End Function
End Class
