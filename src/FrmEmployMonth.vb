' Runs month-end closing and reopening for a payroll account set over the shared connection held
' by FrmLogin. On load, the list is filled with the payroll columns that are not personnel items,
' each checked by its stored carry-forward flag. On OK, the flags are saved and an optional backup
' runs. Then either closing or reopening is applied, depending on which option is selected.
' Closing copies the current month's rows into the next month inside one transaction and advances
' the stored period, while reopening only steps the period back one month.
Imports System.Data.OleDb

Public Class Frm月末结账

    Dim HasChange As Boolean
    Dim Cmd As OleDbCommand
    ''' <summary>
    ''' Shared by both handlers so that each Catch block can close a reader left open by a failed
    ''' step.
    ''' </summary>
    Dim Myreader As OleDbDataReader

    Private Sub Frm月末结账_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Cmd = New OleDbCommand("SELECT 列名,是否复制至下期 FROM 工资项目 WHERE 数据类型<>'人事项目' ORDER BY 排序 ASC", FrmLogin.SystemCon)
            Myreader = Cmd.ExecuteReader
            While Myreader.Read
                ' The item text is the column name. The checked state doubles as the carry-forward
                ' flag saved on OK.
                Me.CheckedListBox1.Items.Add(Myreader("列名"), Myreader("是否复制至下期"))
            End While
            Myreader.Close()
        Catch Myerror As Exception
            If Myreader IsNot Nothing AndAlso Not Myreader.IsClosed Then Myreader.Close()
            MsgBox(Myerror.Message)
        End Try

    End Sub

    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        Dim Tr As OleDbTransaction = Nothing
        Try
            Dim Mydate As Date
            Dim Myentry As String

            Dim Myi As Short

            Cmd = New OleDbCommand("SELECT 结账前备份 FROM 账套设置", FrmLogin.SystemCon)
            ' The backup runs before any flag, row or period is changed.
            If Cmd.ExecuteScalar = True Then
                FrmMain.BackUpAcc()
            End If

            For Myi = 0 To Me.CheckedListBox1.Items.Count - 1
                ' CInt turns a checked item into -1 and an unchecked item into 0, and that value
                ' is stored as text.
                Cmd = New OleDbCommand("UPDATE 工资项目 SET 是否复制至下期='" & CInt(Me.CheckedListBox1.GetItemChecked(Myi)).ToString & "' WHERE 列名=?", FrmLogin.SystemCon)
                Cmd.Parameters.AddWithValue("列名", Me.CheckedListBox1.GetItemText(Me.CheckedListBox1.Items(Myi)))
                Cmd.ExecuteNonQuery()
            Next

            Cmd = New OleDbCommand("SELECT 当前期间 FROM 账套设置", FrmLogin.SystemCon)
            ' Every next-month and previous-month value below is derived from this stored period.
            Mydate = Cmd.ExecuteScalar

            '结账
            If True = Me.结账.Checked Then

                If FrmMdi.授权状态.Text <> "软件已授权" Then
                    Cmd = New OleDbCommand("SELECT 启用期间,当前期间 FROM 账套设置", FrmLogin.SystemCon)
                    Myreader = Cmd.ExecuteReader

                    Do While Myreader.Read
                        Dim Period As Date
                        Period = Myreader("当前期间")
                        Dim StartPeriod As Date
                        StartPeriod = Myreader("启用期间")

                        ' With a start month of 1, a current month of 3 or later is refused, so at
                        ' most three periods can be closed.
                        If Period >= StartPeriod.AddMonths(2) Then
                            MsgBox("软件处于试用状态，不能超过三期！", MsgBoxStyle.Information)
                            Exit Sub
                        End If
                    Loop

                    Myreader.Close()
                End If
                Myentry = ""
                For I = 0 To Me.CheckedListBox1.Items.Count - 1
                    If Me.CheckedListBox1.GetItemChecked(I) Then
                        ' The trailing comma lets the copy query append 人事档案ID straight after the
                        ' last column.
                        Myentry = Myentry & Me.CheckedListBox1.GetItemText(Me.CheckedListBox1.Items(I)) & ","
                    End If
                Next
                Tr = FrmLogin.SystemCon.BeginTransaction()
                ' Months are keyed as a year.month number, built by formatting the date as yyyy.MM
                ' and converting it to Double.
                Cmd = New OleDbCommand("SELECT 人事档案ID FROM 工资表 WHERE 月份=" & CDbl(Format(Mydate.AddMonths(1), "yyyy.MM")).ToString, FrmLogin.SystemCon, Tr)
                ' If the user declines, the next month's rows are kept, and the copy loop then
                ' skips every employee who already has a row.
                If Not IsNothing(Cmd.ExecuteScalar) Then
                    If MsgBox("系统检测到""" & CDbl(Format(Mydate.AddMonths(1), "yyyy.MM")).ToString & """月份已存在数据，复制本月数据至下期将覆盖下期原来数据，是否继续？", MsgBoxStyle.YesNo + MsgBoxStyle.Information) = MsgBoxResult.Yes Then
                        Cmd = New OleDbCommand("DELETE * FROM 工资表 WHERE 月份=" & CDbl(Format(Mydate.AddMonths(1), "yyyy.MM")).ToString, FrmLogin.SystemCon, Tr)
                        Cmd.ExecuteNonQuery()
                    End If

                End If

                ' The current month key is rebuilt from the FrmMdi label by turning its 年 into a
                ' dot and dropping 月.
                Cmd = New OleDbCommand("SELECT 人事档案ID FROM 工资表 WHERE 月份=" & FrmMdi.当前期间.Text.Replace("年", ".").Replace("月", ""), FrmLogin.SystemCon, Tr)

                Myreader = Cmd.ExecuteReader
                While Myreader.Read
                    Cmd = New OleDbCommand("SELECT ID FROM 工资表 WHERE 人事档案ID=" & Myreader("人事档案ID").ToString & " AND 月份=" & CDbl(Format(Mydate.AddMonths(1), "yyyy.MM")).ToString, FrmLogin.SystemCon, Tr)
                    If IsNothing(Cmd.ExecuteScalar) Then
                        ' Only the checked columns plus the employee ID are copied, because 月份 is
                        ' not among them.
                        Cmd = New OleDbCommand("INSERT INTO 工资表 SELECT " & Myentry & "人事档案ID FROM 工资表 WHERE 人事档案ID=" & Myreader("人事档案ID").ToString & " AND 月份=" & FrmMdi.当前期间.Text.Replace("年", ".").Replace("月", ""), FrmLogin.SystemCon, Tr)
                        Cmd.ExecuteNonQuery()
                    End If

                End While
                Myreader.Close()
                ' The copied rows are those left with 月份 at 0, and here they are stamped with the
                ' next month's key.
                Cmd = New OleDbCommand("UPDATE 工资表 SET 月份=" & CDbl(Format(Mydate.AddMonths(1), "yyyy.MM")).ToString & " WHERE 月份=0", FrmLogin.SystemCon, Tr)
                Cmd.ExecuteNonQuery()
                Cmd = New OleDbCommand("UPDATE 账套设置 SET 当前期间='" & Format(Mydate.AddMonths(1), "yyyy年MM月").ToString & "'", FrmLogin.SystemCon, Tr)
                Cmd.ExecuteNonQuery()
                Tr.Commit()
                FrmMdi.当前期间.Text = Format(Mydate.AddMonths(1), "yyyy年MM月").ToString
                MsgBox("结账成功！", MsgBoxStyle.Information)

                '反结账
            ElseIf True = Me.反结账.Checked Then

                Cmd = New OleDbCommand("SELECT 启用期间 FROM 账套设置", FrmLogin.SystemCon)

                ' When the current period equals the start period, stepping back one month falls
                ' before it, so reopening is refused.
                If Mydate.AddMonths(-1) < CDate(Cmd.ExecuteScalar) Then
                    MsgBox("当前期间不能小于启用期间！", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If

                ' This runs without a transaction, and the later month's payroll rows are left in
                ' place.
                Cmd = New OleDbCommand("UPDATE 账套设置 SET 当前期间='" & Format(Mydate.AddMonths(-1), "yyyy年MM月").ToString & "'", FrmLogin.SystemCon)
                Cmd.ExecuteNonQuery()
                FrmMdi.当前期间.Text = Format(Mydate.AddMonths(-1), "yyyy年MM月").ToString
                MsgBox("反结账成功！", MsgBoxStyle.Information)
            End If

            Me.DialogResult = Windows.Forms.DialogResult.OK

        Catch Myerror As Exception
            If Myreader IsNot Nothing AndAlso Not Myreader.IsClosed Then Myreader.Close()
            ' After a commit the transaction no longer has a connection, so only an unfinished
            ' transaction is rolled back.
            If Tr IsNot Nothing AndAlso Tr.Connection IsNot Nothing Then Tr.Rollback()
            MsgBox(Myerror.Message)
        End Try
    End Sub

End Class
