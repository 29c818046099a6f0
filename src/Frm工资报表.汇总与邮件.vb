' Event handlers of a salary report form that keep its summary options in the 工资设置 table, export
' the grid, step through records and mail each record's row. Option handlers write the new state
' through FrmLogin.SystemCon and then call AddFlex to rebuild the grid. Navigation moves RowSel
' within Dv1 and then calls SetDataSource. Mailing reads each Dv1 record's address from a 人事档案
' column and its figures from C1FlexGrid1. The handlers share the form fields cmd and Myreader,
' and each one shows any exception in a message box.
Imports C1.C1Excel
Imports System.Data.OleDb
Imports System.Web.Mail

Partial Public Class Frm工资报表
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Keeps the rule that 按部门分页打印 is checked only while 按部门汇总 is checked. Unchecking 汇总 also
    ''' clears 分页, and checking 分页 also checks 汇总. For example, with both checked, clicking 汇总
    ''' leaves both unchecked.
    ''' </summary>
    Private Sub 按部门汇总_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 按部门分页打印.Click, 按部门汇总.Click
        Try
            Select Case e.CallerLink.Command.Name
                Case "按部门汇总"
                    If 按部门汇总.Checked = False Then
                        按部门汇总.Checked = True
                    Else
                        按部门汇总.Checked = False
                        按部门分页打印.Checked = False
                    End If
                Case "按部门分页打印"
                    If 按部门分页打印.Checked = True Then
                        按部门分页打印.Checked = False
                    Else
                        If 按部门汇总.Checked = False Then
                            按部门汇总.Checked = True
                        End If
                        按部门分页打印.Checked = True
                    End If
            End Select
            ' With no WHERE clause, every row of 工资设置 gets the new flags, written as the Boolean
            ' text True or False.
            cmd = New OleDbCommand("UPDATE 工资设置 SET  按部门分页打印=" & 按部门分页打印.Checked.ToString & _
                   ",按部门汇总=" & 按部门汇总.Checked.ToString, FrmLogin.SystemCon)
            cmd.ExecuteNonQuery()
            AddFlex()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 汇总关键字_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles 汇总关键字.DropDown
        Try
            汇总关键字.Items.Clear()
            ' Clearing the list first means each drop-down shows the current 人事档案 column list
            ' once, in 排序 order, without ID.
            cmd = New OleDbCommand("SELECT 列名 FROM 列属性 WHERE 所属窗体='人事档案' AND 列名<>'ID' ORDER BY 排序 ASC", FrmLogin.SystemCon)
            Myreader = cmd.ExecuteReader
            Do While Myreader.Read
                汇总关键字.Items.Add(Myreader("列名"))
            Loop
            Myreader.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 汇总关键字_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' The chosen key is stored on every 工资设置 row, and the grid is then rebuilt around it.
            cmd = New OleDbCommand("UPDATE 工资设置 SET 汇总关键字=?", FrmLogin.SystemCon)
            cmd.Parameters.AddWithValue("@汇总关键字", 汇总关键字.Text)
            cmd.ExecuteNonQuery()
            AddFlex()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 导出_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 导出.Click
        Try
            Dim Msd As New SaveFileDialog
            Msd.Filter = "Microsoft Excel(*.xls)|*.xls|文本文件 (*.txt)|*.txt"
            Msd.AddExtension = True
            Msd.FileName = Me.Text
            If Msd.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' FilterIndex counts from 1, so 1 is the Excel entry of the filter and 2 is the
                ' text entry.
                Select Case Msd.FilterIndex
                    Case 1
                        Dim Book1 As New C1XLBook
                        Dim Sheet1 As XLSheet = Book1.Sheets(0)
                        Sheet1.Name = Me.Text
                        ' Grid row 0 and column 0 are fixed cells. Sheet row 0 gets the captions,
                        ' and grid cell (j, i) lands in sheet cell (j, i-1), so grid cell (1,1)
                        ' goes to A2.
                        For i As Short = 1 To Me.C1FlexGrid1.Cols.Count - 1
                            Sheet1(0, i - 1).Value = Me.C1FlexGrid1.Cols(i).Caption
                            ' Grid widths are in pixels, while sheet column widths are in twips.
                            Sheet1.Columns(i - 1).Width = C1.C1Excel.C1XLBook.PixelsToTwips(Me.C1FlexGrid1.Cols(i).Width)
                            Sheet1.Columns(i - 1).Visible = Me.C1FlexGrid1.Cols(i).Visible
                            For j As Short = 1 To Me.C1FlexGrid1.Rows.Count - 1
                                ' Hidden columns keep their caption and a hidden sheet column but
                                ' get no data.
                                If Me.C1FlexGrid1.Cols(i).Visible Then
                                    If Me.C1FlexGrid1.Cols(i).DataType Is GetType(Date) And Me.C1FlexGrid1(j, i).ToString <> "" Then
                                        ' Non-empty dates are written as short-date text, so the
                                        ' cell holds a string rather than a date value.
                                        Sheet1(j, i - 1).Value = Format(Me.C1FlexGrid1(j, i), "d")
                                    Else
                                        Sheet1(j, i - 1).Value = Me.C1FlexGrid1(j, i)
                                    End If
                                End If
                            Next
                        Next
                        Book1.Save(Msd.FileName)
                    Case 2
                        ' Writes tab-separated Unicode text with the fixed header row and column
                        ' included.
                        Me.C1FlexGrid1.SaveGrid(Msd.FileName, C1.Win.C1FlexGrid.FileFormatEnum.TextTab, C1.Win.C1FlexGrid.FileFlags.IncludeFixedCells, System.Text.Encoding.Unicode)
                End Select
                MsgBox("导出""" & Msd.FileName & """成功！", MsgBoxStyle.Information)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub C1FlexGrid1_EnterCell(ByVal sender As Object, ByVal e As System.EventArgs) Handles C1FlexGrid1.EnterCell
        ' Each time the grid enters a cell, the input method is switched for the grid's window
        ' handle.
        FrmMdi.ChangeControlIme(sender.Handle)
    End Sub

    Private Sub 人均_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 人均.Click
        Try
            人均.Checked = Not 人均.Checked
            AddFlex()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' RowSel is an index into Dv1. All four buttons are enabled first, and then the ones at a
    ''' boundary are disabled. With Dv1.Count = 3 and RowSel = 1, 下一 makes RowSel 2, which disables
    ''' 下一 and 最后. With a single record, 最前 disables all four buttons.
    ''' </summary>
    Private Sub 最前_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 最前.Click, 上一.Click, 下一.Click, 最后.Click
        Try
            最前.Enabled = True : 上一.Enabled = True : 下一.Enabled = True : 最后.Enabled = True
            Select Case e.CallerLink.Command.Name
                Case "最前"
                    RowSel = 0
                    最前.Enabled = False : 上一.Enabled = False
                    If RowSel >= Dv1.Count - 1 Then 下一.Enabled = False : 最后.Enabled = False
                Case "上一"
                    RowSel -= 1
                    If RowSel = 0 Then 最前.Enabled = False : 上一.Enabled = False
                Case "下一"
                    RowSel += 1
                    If RowSel = Dv1.Count - 1 Then 下一.Enabled = False : 最后.Enabled = False
                Case "最后"
                    RowSel = Dv1.Count - 1
                    下一.Enabled = False : 最后.Enabled = False
                    If RowSel <= 0 Then 最前.Enabled = False : 上一.Enabled = False
            End Select
            SetDataSource()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 邮件_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 邮件.Click
        Try
            Using FrmYouj As New Frm工资条邮件
            If FrmYouj.ShowDialog = Windows.Forms.DialogResult.OK Then
                FrmMdi.Msg.Text = "正在群发邮件,请稍候..."
                FrmMdi.ProgressBar1.Visible = True
                Dim s As Short = 0
                ' One message is reused for the whole run, and only Body and To change per record.
                Dim Mail As New System.Web.Mail.MailMessage
                Mail.From = FrmYouj.发件人.Text
                Mail.Subject = FrmYouj.邮件主题.Text
                ' These CDO fields turn on SMTP authentication with the dialog's account and
                ' password, and set the port and SSL use.
                Mail.Fields.Add("http://schemas.microsoft.com/cdo/configuration/smtpauthenticate", "1")
                Mail.Fields.Add("http://schemas.microsoft.com/cdo/configuration/sendusername", FrmYouj.账号.Text)
                Mail.Fields.Add("http://schemas.microsoft.com/cdo/configuration/sendpassword", FrmYouj.密码.Text)
                Mail.Fields.Add("http://schemas.microsoft.com/cdo/configuration/smtpserverport", FrmYouj.端口.Text) '端口
                Mail.Fields.Add("http://schemas.microsoft.com/cdo/configuration/smtpusessl", FrmYouj.安全连接.Checked.ToString)
                SmtpMail.SmtpServer = FrmYouj.邮件服务器.Text
                ' The column name is checked against the schema and bracketed before it is joined
                ' into the SQL text.
                Dim 邮件列 As String = 人事档案列名(FrmYouj.邮件项目.Text)
                For i As Short = 0 To Dv1.Count - 1
                    ' Gives the percentage of records processed so far. For example, i = 1 of 4
                    ' gives 25.
                    FrmMdi.ProgressBar1.Value = i / Dv1.Count * 100
                    ' Each ExecuteScalar call runs this query again, so one record can cause
                    ' several lookups.
                    cmd = New OleDbCommand("SELECT " & 邮件列 & " FROM 人事档案 WHERE 职员代码=?", FrmLogin.SystemCon)
                    cmd.Parameters.AddWithValue("@职员代码", Dv1(i)("职员代码").ToString)
                    ' Records with no matching row, a null or an empty address are skipped and not
                    ' counted in s.
                    If Not IsNothing(cmd.ExecuteScalar) AndAlso Not IsDBNull(cmd.ExecuteScalar) Then
                        If cmd.ExecuteScalar <> "" Then
                            Dim msg As String = ""
                            ' Grid row i+1 is used because row 0 is the header, so Dv1 order must
                            ' match the grid row order. Each body line has the form
                            ' "caption：<tab>value".
                            For j As Short = 0 To Me.C1FlexGrid1.Cols.Count - 1
                                msg &= Me.C1FlexGrid1.Cols(j).Caption & "：" & vbTab & Me.C1FlexGrid1.GetDataDisplay(i + 1, j) & vbLf
                            Next
                            Mail.Body = msg
                            Mail.To = cmd.ExecuteScalar
                            SmtpMail.Send(Mail)
                            s += 1
                        End If
                    End If
                Next
                ' Reports the total number of records against the number actually sent.
                MsgBox("总共" & Dv1.Count.ToString & "条记录,成功发送" & s.ToString & "条记录！", MsgBoxStyle.Information)
                FrmMdi.Msg.Text = "就绪"
                FrmMdi.ProgressBar1.Visible = False
            End If
            End Using
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Matches the name after trimming and ignoring case, then returns the schema's own spelling in
    ''' brackets with any ] doubled. For example, " email" returns "[Email]" when the column is
    ''' named Email. An unknown name throws ArgumentException, which 邮件_Click shows in a message
    ''' box.
    ''' </summary>
    Private Function 人事档案列名(ByVal 列名 As String) As String
        Dim Cols As DataTable = FrmLogin.SystemCon.GetOleDbSchemaTable(OleDbSchemaGuid.Columns, New Object() {Nothing, Nothing, "人事档案", Nothing})
        For Each Row As DataRow In Cols.Rows
            If String.Equals(Row("COLUMN_NAME").ToString, 列名.Trim, StringComparison.OrdinalIgnoreCase) Then
                Return "[" & Row("COLUMN_NAME").ToString.Replace("]", "]]") & "]"
            End If
        Next
        Throw New ArgumentException("人事档案中没有列""" & 列名 & """")
    End Function
End Class
