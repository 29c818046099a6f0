''' <summary>
''' Builds a row-filter expression from up to six condition rows of combo boxes, and saves, loads
''' and deletes those rows as named plans in the 过滤方案 table. Each box is found by its position in
''' BoxFilter.Controls. Position 0 is the first column box, 1 its operator and 2 its value; each
''' later row adds a conjunction, column, operator and value, so value boxes sit at 2, 6, 10, 14, 18
''' and 22. Typing in any box enables the next one, so rows unlock in order. FilterTable supplies
''' the column names, types and distinct values, and BtnOK leaves the result in SQLresult.
''' </summary>
Public Class Frm过滤
    Public SQLresult As String
    Friend FilterTable As DataTable

    Private Sub btnallclear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnAllClear.Click
        Try
            Dim cmb As ComboBox
            ' Resets positions 0 to 22; the TextChanged handler is detached for each box so
            ' clearing it does not re-enable the following box. Position 0 stays enabled so a new
            ' filter can start.
            For i As Short = 0 To 22
                cmb = BoxFilter.Controls(i)
                RemoveHandler cmb.TextChanged, AddressOf Mycmb_TextChanged
                If i = 0 Then
                    cmb.Text = ""
                    cmb.SelectedIndex = -1
                Else
                    cmb.Enabled = False
                    cmb.Text = ""
                    cmb.SelectedIndex = -1
                    ' The real division equals the integer division only when i-2 is a multiple of
                    ' 4, which picks out the value boxes 2, 6, 10, 14, 18 and 22; their value
                    ' lists are rebuilt on each drop-down.
                    If (i - 2) / 4 = (i - 2) \ 4 Then
                        cmb.Items.Clear()
                    End If


                End If
                AddHandler cmb.TextChanged, AddressOf Mycmb_TextChanged
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub frmFilter_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim cbo As ComboBox
            ' Wires every box once here; later code only detaches and reattaches TextChanged,
            ' which keeps it to one subscription per box.
            For i As Short = 0 To 22
                cbo = BoxFilter.Controls(i)
                AddHandler cbo.TextChanged, AddressOf Mycmb_TextChanged
                AddHandler cbo.SelectedIndexChanged, AddressOf Mycmb_TextChanged
                AddHandler cbo.LostFocus, AddressOf Mycmb_LostFocus
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Mycmb_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Try

            ' Enables the box right after the sender in the collection, so choosing a column
            ' unlocks its operator, then the value, then the next conjunction.
            BoxFilter.Controls(BoxFilter.Controls.IndexOf(sender) + 1).Enabled = True
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try


    End Sub
    Private Sub Mycmb_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Try

            ' Checks value boxes only; the column box two positions earlier gives the column whose
            ' DataType decides the check. It only warns, and BtnOK repeats the check and stops.
            If (BoxFilter.Controls.IndexOf(sender) - 2) / 4 = (BoxFilter.Controls.IndexOf(sender) - 2) \ 4 Then
                Dim cmb As ComboBox = BoxFilter.Controls(BoxFilter.Controls.IndexOf(sender) - 2)
                Dim datatype As String = FilterTable.Columns(cmb.Text).DataType.ToString
                If datatype = "System.DateTime" Then
                    If Not IsDate(sender.text) Then
                        MsgBox("请填入有效日期(年-月-日)！", MsgBoxStyle.Exclamation)
                    End If
                ElseIf datatype = "System.Double" Or datatype = "System.Int32" Then
                    If Not IsNumeric(sender.text) Then
                        MsgBox("请填入数字！", MsgBoxStyle.Exclamation)
                    End If
                End If

            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub


    Private Sub btnok_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        Try
            SQLresult = ""
            Dim cmb As ComboBox
            ' Walks the value boxes 2, 6, ..., 22 and skips rows with an empty value. Example:
            ' Age, 大于, 30 on an Int32 column gives "Age > 30"; a second row 且, Name, 包含, Li
            ' appends " and Name like '%Li%'".
            For i As Short = 2 To 22
                If (i - 2) / 4 = (i - 2) \ 4 Then
                    If BoxFilter.Controls(i).Text <> "" Then
                        ' The conjunction box (i-3) is read only when an earlier condition exists,
                        ' so the first row's conjunction never starts the expression.
                        If SQLresult <> "" Then
                            SQLresult += MapOperator(BoxFilter.Controls(i - 3).Text)
                        End If

                        cmb = BoxFilter.Controls(i - 2)
                        Dim datatype As String = FilterTable.Columns(cmb.Text).DataType.ToString
                        Dim value As String = BoxFilter.Controls(i).Text
                        ' 包含 always becomes a like match with % on both sides, whatever the column
                        ' type; other operators format the value by column type.
                        If BoxFilter.Controls(i - 1).Text <> "包含" Then
                            If datatype = "System.DateTime" Then
                                If Not IsDate(value) Then
                                    Throw New FormatException("请填入有效日期(年-月-日)！")
                                End If
                                ' Date literals are wrapped in # as filter expressions expect.
                                SQLresult = SQLresult & BoxFilter.Controls(i - 2).Text & MapOperator(BoxFilter.Controls(i - 1).Text) & "#" & value & "#"
                            ElseIf datatype = "System.Double" Or datatype = "System.Int32" Then
                                If Not IsNumeric(value) Then
                                    Throw New FormatException("请填入数字！")
                                End If
                                ' CDbl parses with the current culture and the result is written
                                ' with the invariant culture, so the expression always uses "." as
                                ' the decimal separator.
                                SQLresult += BoxFilter.Controls(i - 2).Text & MapOperator(BoxFilter.Controls(i - 1).Text) & CDbl(value).ToString(System.Globalization.CultureInfo.InvariantCulture)
                            Else
                                ' Single quotes are doubled so a value such as O'Neil stays inside
                                ' one string literal.
                                SQLresult = SQLresult & BoxFilter.Controls(i - 2).Text & MapOperator(BoxFilter.Controls(i - 1).Text) & "'" & value.Replace("'", "''") & "'"
                            End If
                        Else
                            SQLresult = SQLresult & BoxFilter.Controls(i - 2).Text & MapOperator(BoxFilter.Controls(i - 1).Text) & "'%" & value.Replace("'", "''") & "%'"
                        End If


                    End If
                End If
            Next
            If SQLresult.StartsWith(" and ") Then
                ' Remove(0, 4) drops " and" and leaves the following space in front of the
                ' expression.
                SQLresult = SQLresult.Remove(0, 4)
            End If
            ' DialogResult is set only when the loop finishes; a thrown FormatException lands in
            ' the Catch, so the form stays open and SQLresult holds a partial expression.
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Function MapOperator(ByVal word As String) As String
        ' Order matters: 不等于, 大于等于 and 小于等于 are replaced before 等于, 大于 and 小于. Otherwise 大于等于
        ' would first turn into "大于 = " and then "> =".
        Return word.Replace("包含", " like ").Replace("且", " and ").Replace("或", " or ").Replace("不等于", " <> ").Replace("大于等于", " >= ").Replace("小于等于", " <= ").Replace("等于", " = ").Replace("大于", " > ").Replace("小于", " < ")
    End Function

    Private Sub btnsave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnSave.Click
        Try
            Dim conditionText As String = ""
            ' Saves the raw box texts, not the SQL, as tab-separated fields in box order: column,
            ' operator, value, then conjunction, column, operator, value for each later row.
            ' Example: "Age\t大于\t30\t且\tName\t包含\tLi".
            For i As Short = 2 To 22
                If (i - 2) / 4 = (i - 2) \ 4 Then
                    If BoxFilter.Controls(i).Text <> "" Then
                        If conditionText <> "" Then
                            conditionText += BoxFilter.Controls(i - 3).Text & vbTab
                        End If
                        conditionText += BoxFilter.Controls(i - 2).Text & vbTab & BoxFilter.Controls(i - 1).Text & vbTab & BoxFilter.Controls(i).Text & vbTab
                    End If
                End If
            Next
            If conditionText <> "" Then
                ' Drops the trailing tab left after the last value.
                conditionText = conditionText.Substring(0, Len(conditionText) - 1)

                ' The local Planname shadows the combo-box field, so Me.Planname is used below
                ' wherever the control is meant.
                Dim Planname As String = InputBox("将方案保存为：", "保存方案")
                If Planname <> "" Then
                    Dim cmd As OleDb.OleDbCommand
                    ' Existence is checked against the names already in the drop-down list, which
                    ' Planname_DropDown fills from the database.
                    If Me.Planname.FindStringExact(Planname) <> -1 Then
                        If MsgBox("方案""" & Planname & """已存在，是否覆盖？", MsgBoxStyle.Information + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                            Exit Sub
                        End If
                        cmd = New OleDb.OleDbCommand("update 过滤方案 set 过滤条件=? where 所属窗体=? and 方案名称=?", FrmLogin.SystemCon)
                        ' OleDb binds ? placeholders by position, so parameters are added in the
                        ' order they appear in each statement; their names have no effect.
                        cmd.Parameters.AddWithValue("@过滤条件", conditionText)
                        ' Plans are keyed by the form caption (Me.Text) together with the plan
                        ' name.
                        cmd.Parameters.AddWithValue("@所属窗体", Me.Text)
                        cmd.Parameters.AddWithValue("@方案名称", Planname)
                    Else

                        cmd = New OleDb.OleDbCommand("insert into  过滤方案(所属窗体,方案名称,过滤条件) values (?,?,?)", FrmLogin.SystemCon)
                        cmd.Parameters.AddWithValue("@所属窗体", Me.Text)
                        cmd.Parameters.AddWithValue("@方案名称", Planname)
                        cmd.Parameters.AddWithValue("@过滤条件", conditionText)
                        Me.Planname.Items.Add(Planname)
                    End If
                    cmd.ExecuteNonQuery()
                    MsgBox("保存成功！", MsgBoxStyle.Information)


                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Planname_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Planname.DropDown
        Dim dr As OleDb.OleDbDataReader = Nothing
        Try
            ' Rebuilds the list each time it opens, so it shows only plans saved under this form's
            ' caption.
            Me.Planname.Items.Clear()


            Dim cmd As New OleDb.OleDbCommand("SELECT 方案名称 FROM 过滤方案 where 所属窗体=?", FrmLogin.SystemCon)
            cmd.Parameters.AddWithValue("@所属窗体", Me.Text)
            dr = cmd.ExecuteReader
            Do While dr.Read
                Me.Planname.Items.Add(dr("方案名称"))
            Loop
            dr.Close()
        Catch ex As Exception
            If dr IsNot Nothing AndAlso Not dr.IsClosed Then dr.Close()
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Planname_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Planname.SelectedIndexChanged
        Dim dr As OleDb.OleDbDataReader = Nothing
        Try
            BtnDel.Enabled = True
            ' Clears the current boxes before loading, so boxes past the saved plan's last field
            ' end up empty and disabled.
            btnallclear_Click(sender, e)
            Dim cmd As New OleDb.OleDbCommand("SELECT 过滤条件 FROM 过滤方案 WHERE 所属窗体=? AND 方案名称=?", FrmLogin.SystemCon)
            cmd.Parameters.AddWithValue("@所属窗体", Me.Text)
            cmd.Parameters.AddWithValue("@方案名称", Me.Planname.Text)
            dr = cmd.ExecuteReader
            Do While dr.Read
                Dim i As Short = 0
                ' The saved field order matches the box positions, so the k-th tab-separated field
                ' goes straight into box k, starting at 0.
                For Each s As String In dr("过滤条件").Split(ControlChars.Tab)
                    Dim cmb As ComboBox = BoxFilter.Controls(i)
                    ' TextChanged is detached while the text is set, then Mycmb_TextChanged is
                    ' called once directly to enable the next box.
                    RemoveHandler cmb.TextChanged, AddressOf Mycmb_TextChanged

                    cmb.Enabled = True
                    cmb.Text = s
                    Mycmb_TextChanged(cmb, e)
                    AddHandler cmb.TextChanged, AddressOf Mycmb_TextChanged
                    i += 1
                Next
            Loop
            dr.Close()
        Catch ex As Exception
            If dr IsNot Nothing AndAlso Not dr.IsClosed Then dr.Close()
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub btndel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnDel.Click
        Try
            If Planname.Text <> "" Then
                If MsgBox("确定删除方案""" & Planname.Text & """吗？", MsgBoxStyle.Information + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    Dim cmd As New OleDb.OleDbCommand("DELETE * FROM 过滤方案 WHERE 方案名称=? AND 所属窗体=?", FrmLogin.SystemCon)
                    cmd.Parameters.AddWithValue("@方案名称", Planname.Text)
                    cmd.Parameters.AddWithValue("@所属窗体", Me.Text)
                    cmd.ExecuteNonQuery()
                    ' Removes the name from the list and clears the boxes only after the delete
                    ' has run.
                    Me.Planname.Items.Remove(Planname.Text)
                    btnallclear_Click(sender, e)
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub c_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles c3.Enter, c7.Enter, c11.Enter, c15.Enter, c19.Enter, c23.Enter
        ' Passes the entered value box's window handle to FrmMdi.ChangeControlIme.
        FrmMdi.ChangeControlIme(sender.Handle)
    End Sub

    Private Sub c0_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles c0.DropDown, c5.DropDown, c9.DropDown, c13.DropDown, c17.DropDown, c21.DropDown
        Try
            sender.Items.Clear()
            For i As Short = 0 To FilterTable.Columns.Count - 1
                ' Lists every FilterTable column except one named "ID".
                If FilterTable.Columns(i).ColumnName <> "ID" Then
                    sender.Items.Add(FilterTable.Columns(i).ColumnName)
                End If
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub c3_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles c3.DropDown, c7.DropDown, c11.DropDown, c15.DropDown, c19.DropDown, c23.DropDown
        Try
            Dim DV As New DataView
            DV.Table = FilterTable
            ' DataView.ToTable with distinct = True returns one row per distinct value of the
            ' column named in the box two positions before the sender. If that box is empty the
            ' column lookup fails and the message box shows the error.
            Dim dt As DataTable = DV.ToTable(True, BoxFilter.Controls(BoxFilter.Controls.IndexOf(sender) - 2).Text)
            sender.Items.Clear()
            For i As Short = 0 To dt.Rows.Count - 1
                sender.Items.Add(dt.Rows(i)(BoxFilter.Controls(BoxFilter.Controls.IndexOf(sender) - 2).Text))
                sender.FindStringExact(sender.Text)
            Next


        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


   
End Class
