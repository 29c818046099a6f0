' Implements replace-all, step-by-step replace and formula recalculation for the personnel grid.
' Both replace handlers compare a cell's displayed text with the search text, and also with a
' yyyy-MM-dd rewrite of it when it parses as a date. They change only editable columns. 替换_Click
' resumes from the shared FindRowIndex/FindColIndex position and saves the spot after each hit, so
' repeated clicks walk through the grid. 公式更新_Click loads the formula script into Formula once and
' then calls Cal for each data row; Cal turns the row into script assignments, runs the formula,
' and writes each recalculated column back to the grid and to 人事档案.
Imports System.Data.OleDb
Imports C1.Win.C1FlexGrid

Partial Public Class Frm人事报表
    Inherits C1.Win.C1Ribbon.C1RibbonForm

#Region "窗体全局变量"
    '用于查找与替换
#End Region

#Region "查找替换单元格信息"

    '用于全部替换信息
    Private Sub 全部替换_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ClearFind()
            Dim F_Text As String = ""
            Dim NewStyle As CellStyle
            ' A date typed in another form is rewritten as yyyy-MM-dd, while the match test below
            ' still tries the raw text as a second pattern, so either form can hit.
            If IsDate(NewFind.R查找内容.Text) = True Then
                F_Text = Format(CDate(NewFind.R查找内容.Text), "yyyy-MM-dd")
            Else
                F_Text = NewFind.R查找内容.Text
            End If

            ' This light green back colour marks every cell changed while 突出显示 is checked.
            NewStyle = Me.C1FlexGrid1.Styles.Add("Find")
            NewStyle.BackColor = Color.FromArgb(222, 239, 199)
            '是否全列替换
            If NewFind.R全列替换.Checked = True Then
                ' Full-column mode ignores the search text entirely; it needs a column name and
                ' overwrites every data row of that column.
                If NewFind.R列名.Text = "" Then
                    MsgBox("请选择需全列替换的列名！", MsgBoxStyle.Information)
                    Exit Sub
                End If
                ' An empty replacement means clearing the column, so the user must confirm it;
                ' Cancel leaves without setting HasChange.
                If NewFind.R替换内容.Text = "" Then
                    If MsgBox("确定清除""" & NewFind.R列名.Text & """内容吗？", MsgBoxStyle.OkCancel + MsgBoxStyle.Information) = MsgBoxResult.Ok Then
                        ' Rows start at 1 because row 0 is the header row, matching the r - 1
                        ' offset Cal uses against Dv1.
                        For i As Integer = 1 To C1FlexGrid1.Rows.Count - 1
                            C1FlexGrid1.Clear(ClearFlags.Content, i, C1FlexGrid1.Cols.IndexOf(NewFind.R列名.Text), i, C1FlexGrid1.Cols.IndexOf(NewFind.R列名.Text))
                            If NewFind.R突出显示.Checked = True Then
                                C1FlexGrid1.SetCellStyle(i, C1FlexGrid1.Cols.IndexOf(NewFind.R列名.Text), NewStyle)
                            End If
                        Next
                    Else
                        Exit Sub
                    End If
                Else
                    For i As Integer = 1 To C1FlexGrid1.Rows.Count - 1
                        C1FlexGrid1.Rows(i)(NewFind.R列名.Text) = NewFind.R替换内容.Text
                        If NewFind.R突出显示.Checked = True Then
                            C1FlexGrid1.SetCellStyle(i, C1FlexGrid1.Cols.IndexOf(NewFind.R列名.Text), NewStyle)
                        End If
                    Next
                End If
                '不是全列替换
            Else
                ' Unlike full-column mode, every column from 0 is scanned here, and a hit only
                ' counts in an editable column.
                For j As Integer = 1 To C1FlexGrid1.Rows.Count - 1
                    For i As Integer = 0 To C1FlexGrid1.Cols.Count - 1
                        ' And binds tighter than Or, so each match group requires an editable
                        ' column. A cell is styled only when 突出显示 is checked.
                        If ((C1FlexGrid1.GetDataDisplay(j, i) = F_Text) And (NewFind.R精确匹配.Checked = True) Or _
                            ((Not C1FlexGrid1.GetDataDisplay(j, i).IndexOf(F_Text) = -1) And (NewFind.R精确匹配.Checked = False))) And _
                                    (CType(C1FlexGrid1.Cols(i), C1.Win.C1FlexGrid.RowCol).AllowEditing = True) Or _
                            ((C1FlexGrid1.GetDataDisplay(j, i) = NewFind.R查找内容.Text) And (NewFind.R精确匹配.Checked = True) Or _
                            ((Not C1FlexGrid1.GetDataDisplay(j, i).IndexOf(NewFind.R查找内容.Text) = -1) And (NewFind.R精确匹配.Checked = False))) And _
                                    (CType(C1FlexGrid1.Cols(i), C1.Win.C1FlexGrid.RowCol).AllowEditing = True) Then
                            C1FlexGrid1(j, i) = NewFind.R替换内容.Text
                            If NewFind.R突出显示.Checked = True Then C1FlexGrid1.SetCellStyle(j, i, NewStyle)
                        End If
                    Next
                Next
            End If
            ' HasChange marks the grid as modified; the early Exit Sub paths above skip it.
            HasChange = True
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 替换_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ClearFind()
            Dim F_Text As String = ""
            Dim NewStyle As CellStyle
            If IsDate(NewFind.R查找内容.Text) = True Then
                F_Text = Format(CDate(NewFind.R查找内容.Text), "yyyy-MM-dd")
            Else
                F_Text = NewFind.R查找内容.Text
            End If
            NewStyle = Me.C1FlexGrid1.Styles.Add("Find")
            NewStyle.BackColor = Color.FromArgb(222, 239, 199)
            ' Scanning resumes at the position stored by the previous replacement rather than at
            ' the top of the grid.
            For j As Integer = FindRowIndex To C1FlexGrid1.Rows.Count - 1
                For i As Integer = FindColIndex To C1FlexGrid1.Cols.Count - 1
                    If ((C1FlexGrid1.GetDataDisplay(j, i) = F_Text) And (NewFind.R精确匹配.Checked = True) Or _
                        ((Not C1FlexGrid1.GetDataDisplay(j, i).IndexOf(F_Text) = -1) And (NewFind.R精确匹配.Checked = False))) And _
                                     (CType(C1FlexGrid1.Cols(i), C1.Win.C1FlexGrid.RowCol).AllowEditing = True) Or _
                            ((C1FlexGrid1.GetDataDisplay(j, i) = NewFind.R查找内容.Text) And (NewFind.R精确匹配.Checked = True) Or _
                            ((Not C1FlexGrid1.GetDataDisplay(j, i).IndexOf(NewFind.R查找内容.Text) = -1) And (NewFind.R精确匹配.Checked = False))) And _
                                    (CType(C1FlexGrid1.Cols(i), C1.Win.C1FlexGrid.RowCol).AllowEditing = True) Then
                        C1FlexGrid1(j, i) = NewFind.R替换内容.Text
                        HasChange = True
                        If NewFind.R突出显示.Checked = True Then C1FlexGrid1.SetCellStyle(j, i, NewStyle)
                        ' Stores the cell just past the hit, e.g. a match at row 3, column 4
                        ' stores row 3, column 5, so the next click continues with the following
                        ' cell instead of re-testing this one.
                        FindColIndex = i + 1
                        FindRowIndex = j
                        Exit Sub
                    End If
                Next
                ' A finished row makes the next row start at column 0; finishing the last row ends
                ' the walk with a message and leaves the stored position as it was.
                If j < C1FlexGrid1.Rows.Count - 1 Then
                    FindColIndex = 0
                Else
                    MsgBox("已替换完毕！", MsgBoxStyle.Information)
                    Exit Sub
                End If
            Next
            ' Reached only when FindRowIndex is already past the last row, so the loop body never
            ' runs.
            HasChange = True
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Builds a script string literal by doubling quotes and splitting line breaks into
    ''' concatenations, e.g. a"b becomes "a""b" and x, CR, y becomes "x" &amp; vbCr &amp; "y".
    ''' </summary>
    Private Shared Function ToVbsString(ByVal s As String) As String
        Return """" & s.Replace("""", """""").Replace(vbCr, """ & vbCr & """).Replace(vbLf, """ & vbLf & """) & """"
    End Function

    ''' <summary>
    ''' Recalculates grid row r and saves it; Formula must already be loaded, and r must be at least
    ''' 1 because row r maps to Dv1(r - 1).
    ''' </summary>
    Private Sub Cal(ByVal r As Short)
        Try
            Dim Strings As String = ""
            For i As Short = 0 To C1FlexGrid1.Cols.Count - 1
                Select Case True
                    ' Numeric nulls become 0 so arithmetic in the formula still works; column
                    ' types not listed here emit no assignment.
                    Case CType(C1FlexGrid1.Cols(i), C1.Win.C1FlexGrid.RowCol).DataType Is GetType(Double) Or CType(C1FlexGrid1.Cols(i), C1.Win.C1FlexGrid.RowCol).DataType Is GetType(Integer)
                        If IsDBNull(C1FlexGrid1.GetData(r, i)) Then
                            Strings = Strings & "[" & C1FlexGrid1.Cols(i).Caption & "]=0" & vbLf
                        Else
                            Strings = Strings & "[" & C1FlexGrid1.Cols(i).Caption & "]=" & C1FlexGrid1.GetData(r, i).ToString & vbLf
                        End If
                    Case CType(C1FlexGrid1.Cols(i), C1.Win.C1FlexGrid.RowCol).DataType Is GetType(String)
                        If Not IsDBNull(C1FlexGrid1.GetData(r, i)) Then
                            Strings = Strings & "[" & C1FlexGrid1.Cols(i).Caption & "]=" & ToVbsString(C1FlexGrid1.GetData(r, i).ToString) & vbLf
                        Else
                            Strings = Strings & "[" & C1FlexGrid1.Cols(i).Caption & "]=""""" & vbLf
                        End If
                    ' A null Boolean emits no assignment at all.
                    Case CType(C1FlexGrid1.Cols(i), C1.Win.C1FlexGrid.RowCol).DataType Is GetType(Boolean)
                        If Not IsDBNull(C1FlexGrid1.GetData(r, i)) Then
                            Strings = Strings & "[" & C1FlexGrid1.Cols(i).Caption & "]=" & C1FlexGrid1.GetData(r, i).ToString & vbLf
                        End If
                    Case CType(C1FlexGrid1.Cols(i), C1.Win.C1FlexGrid.RowCol).DataType Is GetType(DateTime)
                        If Not IsDBNull(C1FlexGrid1.GetData(r, i)) Then
                            ' Dates go between # delimiters as script date literals built from
                            ' ToString; a null date becomes an empty string.
                            Strings = Strings & "[" & C1FlexGrid1.Cols(i).Caption & "]=#" & C1FlexGrid1.GetData(r, i).ToString & "#" & vbLf
                        Else
                            Strings = Strings & "[" & C1FlexGrid1.Cols(i).Caption & "]=""""" & vbLf
                        End If
                End Select
            Next
            ' The formula comes after the assignments so it runs with this row's values already
            ' defined; AddCode executes the whole text.
            Strings = Strings & Formula
            AxScriptControl1.AddCode(Strings)
            ' Reads back from column 1 on, so column 0 is never recalculated or saved; each value
            ' is stored in the grid first and re-read, so the grid's stored value is what gets
            ' saved.
            For i As Int16 = 1 To C1FlexGrid1.Cols.Count - 1
                Dim T As Object
                T = AxScriptControl1.Eval("[" & C1FlexGrid1.Cols(i).Caption & "]")
                C1FlexGrid1(r, i) = T
                Dim V As Object = C1FlexGrid1(r, i)
                ' Empty text is saved as NULL rather than an empty string.
                If V.ToString = "" Then V = DBNull.Value
                ' OleDb binds ? placeholders by position, so the value parameter must be added
                ' before the ID. The column caption doubles as the table column name.
                Me.Cmd = New OleDbCommand("UPDATE 人事档案 SET [" & C1FlexGrid1.Cols(i).Caption & "]=? WHERE ID=?", FrmLogin.SystemCon)
                Cmd.Parameters.AddWithValue("@Value", V)
                Cmd.Parameters.AddWithValue("@ID", Dv1(r - 1)("ID"))
                Cmd.ExecuteNonQuery()
            Next
        Catch ex As Exception
            ' Reports the line, text and description held by the script control's error, or the
            ' exception message otherwise.
            If AxScriptControl1.Error.Number <> 0 Then
                MsgBox("第" & AxScriptControl1.Error.Line.ToString & "行""" & AxScriptControl1.Error.Text & """错误！错误类型：" & AxScriptControl1.Error.Description)
            Else
                MsgBox(ex.Message)
            End If
            ' Rethrowing after the message lets 公式更新_Click stop the whole run at the first failing
            ' row.
            Throw
        End Try
    End Sub

    Private Sub 公式更新_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 公式更新.Click
        If MsgBox("公式更新将按人事项目公式来自动更新数据，是否继续？", MsgBoxStyle.Information + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            Me.Cmd = New OleDbCommand("SELECT 人事项目公式 FROM 账套设置", FrmLogin.SystemCon)
            ' ExecuteScalar returns the first column of the first row, so one formula script
            ' serves all rows.
            Formula = CType(Cmd.ExecuteScalar, String)
            FrmMdi.ProgressBar1.Visible = True
            Try
                ' Each Cal call runs its own UPDATEs, so rows finished before an error stay
                ' written.
                For r As Int16 = 1 To C1FlexGrid1.Rows.Count - 1
                    Cal(r)
                    ' Progress divides by Rows.Count, which includes the header; e.g. with 11 rows
                    ' the last data row gives CInt(10 / 11 * 100) = 91, so the bar never shows
                    ' 100.
                    FrmMdi.ProgressBar1.Value = CInt(r / C1FlexGrid1.Rows.Count * 100)
                Next
            Catch
                ' Cal has already shown the error, so here the bar is only hidden and the
                ' completion message is skipped.
                FrmMdi.ProgressBar1.Visible = False
                Exit Sub
            End Try
            FrmMdi.ProgressBar1.Visible = False
            MsgBox("更新完成！")
        End If
    End Sub
End Class
