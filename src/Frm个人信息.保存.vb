' Saves the personnel form to the OLE DB database, either inserting a new 人事档案 record or updating
' the one selected in Frm人事报表, and rewrites the record's two child tables from the side grids. The
' main grid holds three label/value column pairs, with labels in columns 0, 2 and 4 and values in
' columns 1, 3 and 5. Each label, minus its trailing full-width colon, is used as the database
' column name, and AddFieldValue and FlexText turn the cell text into parameters. Every database
' step reassigns the shared Cmd field on FrmLogin.SystemCon and runs it at once. Saved values are
' copied into Frm人事报表's MyTable or Dv1 so that list matches the database without a reload.
Imports C1.Win.C1FlexGrid
Imports System.Data.OleDb
Imports System.IO
Imports System.Drawing.Imaging
Partial Public Class Frm个人信息
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    Private Sub 保存_Click(ByVal sender As Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 保存.Click
        Try
            ' Moving focus to the grid ends any open cell editor, so the value being typed is
            ' committed before the cells are read.
            C1FlexGrid1.Focus()
            ' The form title chooses the mode: this exact text means a new record, and any other
            ' title updates the record selected in Frm人事报表.
            If Me.Text = "新增个人信息" Then
                Dim tempzgdm As String = ""
                ' Validation scans every row of each label column, and the first required label
                ' with an empty value stops the save before anything is written.
                For i As Short = 0 To C1FlexGrid1.Rows.Count - 1
                    For p As Short = 0 To 2
                        If C1FlexGrid1.GetDataDisplay(i, p * 2) = "职员代码：" Then
                            If C1FlexGrid1.GetDataDisplay(i, p * 2 + 1) = "" Then
                                MsgBox("职员代码不能为空！", MsgBoxStyle.Exclamation)
                                Exit Sub
                            Else
                                ' ExecuteScalar returns Nothing when no row matches, so any other
                                ' result means this code is already in use.
                                Cmd = New OleDbCommand("SELECT 职员代码 FROM 人事档案 WHERE 职员代码=?", FrmLogin.SystemCon)
                                Cmd.Parameters.Add("职员代码", OleDbType.VarWChar).Value = C1FlexGrid1(i, p * 2 + 1).ToString
                                If Not IsNothing(Cmd.ExecuteScalar) Then
                                    MsgBox("职员代码""" & Cmd.ExecuteScalar.ToString & """已存在,请检查！", MsgBoxStyle.Exclamation)
                                    Exit Sub
                                Else
                                    ' The accepted code is kept because the photo update and the
                                    ' read-back below find the new row by it.
                                    tempzgdm = C1FlexGrid1.GetDataDisplay(i, p * 2 + 1)
                                End If
                            End If
                        ElseIf C1FlexGrid1.GetDataDisplay(i, p * 2) = "职员姓名：" And C1FlexGrid1.GetDataDisplay(i, p * 2 + 1) = "" Then
                            MsgBox("职员姓名不能为空！", MsgBoxStyle.Exclamation)
                            Exit Sub
                        ElseIf C1FlexGrid1.GetDataDisplay(i, p * 2) = "部门：" And C1FlexGrid1.GetDataDisplay(i, p * 2 + 1) = "" Then
                            MsgBox("部门不能为空！", MsgBoxStyle.Exclamation)
                            Exit Sub
                        ElseIf C1FlexGrid1.GetDataDisplay(i, p * 2) = "岗位：" And C1FlexGrid1.GetDataDisplay(i, p * 2 + 1) = "" Then
                            MsgBox("岗位不能为空！", MsgBoxStyle.Exclamation)
                            Exit Sub
                        ElseIf C1FlexGrid1.GetDataDisplay(i, p * 2) = "出生年月：" And C1FlexGrid1.GetDataDisplay(i, p * 2 + 1) = "" Then
                            MsgBox("出生年月不能为空！", MsgBoxStyle.Exclamation)
                            Exit Sub
                        ElseIf C1FlexGrid1.GetDataDisplay(i, p * 2) = "人员类别：" And C1FlexGrid1.GetDataDisplay(i, p * 2 + 1) = "" Then
                            MsgBox("人员类别不能为空！", MsgBoxStyle.Exclamation)
                            Exit Sub
                        End If
                    Next
                Next
                Dim FieldsName As String = ""
                Dim FieldsValue As String = ""
                Cmd = New OleDbCommand("", FrmLogin.SystemCon)
                ' Names, ? markers and parameters are appended in the same order, one column pair
                ' at a time from top to bottom; OLE DB binds parameters by position, so all three
                ' must stay in step. Every non-empty label is included even when its value is
                ' blank, and FlexText sends that blank as DBNull.
                For p As Short = 0 To 2
                    For i As Short = 0 To C1FlexGrid1.Rows.Count - 1
                        If C1FlexGrid1.GetDataDisplay(i, p * 2) <> "" Then
                            FieldsName = FieldsName & C1FlexGrid1.GetDataDisplay(i, p * 2).TrimEnd("："c) & ","
                            FieldsValue = FieldsValue & "?,"
                            AddFieldValue(Cmd, C1FlexGrid1.GetDataDisplay(i, p * 2 + 1))
                        End If
                    Next
                Next
                ' Drops the trailing separator, so "职员代码,职员姓名," becomes "职员代码,职员姓名".
                FieldsName = FieldsName.TrimEnd(","c)
                FieldsValue = FieldsValue.TrimEnd(","c)
                Cmd.CommandText = "INSERT INTO 人事档案(" & FieldsName & ") VALUES (" & FieldsValue & ")"
                Cmd.ExecuteNonQuery()
                ' The photo is written in a second statement, as JPEG bytes into 相片 of the row
                ' just inserted.
                If Not IsNothing(PictureBox1.BackgroundImage) Then
                    Cmd = New OleDbCommand("UPDATE 人事档案 SET 相片=? WHERE 职员代码=?", FrmLogin.SystemCon)
                    Dim MyStream1 As New MemoryStream
                    PictureBox1.BackgroundImage.Save(MyStream1, ImageFormat.Jpeg)
                    Dim MyBuff1() As Byte = MyStream1.ToArray
                    MyStream1.Close()
                    Cmd.Parameters.Add(New OleDbParameter("相片", OleDbType.VarBinary, MyBuff1.Length, "相片")).Value = MyBuff1
                    Cmd.Parameters.Add("职员代码", OleDbType.VarWChar).Value = tempzgdm
                    Cmd.ExecuteNonQuery()
                End If
                ' Reads the stored row back so that values set by the database, such as ID, reach
                ' MyTable. Columns are copied by MyTable's column names, so each of those names
                ' must exist in 人事档案.
                Cmd = New OleDbCommand("SELECT * FROM 人事档案 WHERE 职员代码=?", FrmLogin.SystemCon)
                Cmd.Parameters.Add("职员代码", OleDbType.VarWChar).Value = tempzgdm
                Myreader = Cmd.ExecuteReader
                Dim TempID As String = ""
                While Myreader.Read
                    Dim NewRow As DataRow = Frm人事报表.MyTable.NewRow
                    For tempx As Short = 0 To Frm人事报表.MyTable.Columns.Count - 1
                        NewRow(Frm人事报表.MyTable.Columns(tempx).ColumnName) = Myreader(Frm人事报表.MyTable.Columns(tempx).ColumnName)
                    Next
                    Frm人事报表.MyTable.Rows.Add(NewRow)
                    TempID = Myreader("ID").ToString
                End While
                Myreader.Close()
                ' The period text becomes a number by turning 年 into a dot and dropping 月, so
                ' "N年M月" becomes N.M and is inserted unquoted. TempID links the new 工资表 row to the
                ' record.
                Cmd = New OleDbCommand("INSERT INTO 工资表(月份,人事档案ID) VALUES (" & FrmMdi.当前期间.Text.Replace("年", ".").Replace("月", "") & "," & TempID & ")", FrmLogin.SystemCon)
                Cmd.ExecuteNonQuery()
                MsgBox("新增成功！", MsgBoxStyle.Information)
                ' Only value columns 1, 3 and 5 are cleared, so the labels stay in place for the
                ' next entry. The photo is disposed before its reference is dropped.
                C1FlexGrid1.Clear(ClearFlags.Content, 0, 1, C1FlexGrid1.Rows.Count - 1, 1)
                C1FlexGrid1.Clear(ClearFlags.Content, 0, 3, C1FlexGrid1.Rows.Count - 1, 3)
                C1FlexGrid1.Clear(ClearFlags.Content, 0, 5, C1FlexGrid1.Rows.Count - 1, 5)
                If PictureBox1.BackgroundImage IsNot Nothing Then PictureBox1.BackgroundImage.Dispose()
                PictureBox1.BackgroundImage = Nothing
            Else
                ' In edit mode each labelled field gets its own UPDATE, keyed by the ID of the
                ' selected report row. Row - 1 turns that grid row into a Dv1 index, which skips
                ' the header row. No required-field check runs on this path.
                For p As Short = 0 To 2
                    For i As Short = 0 To C1FlexGrid1.Rows.Count - 1
                        If C1FlexGrid1.GetDataDisplay(i, p * 2) <> "" Then
                            Cmd = New OleDbCommand("UPDATE 人事档案 SET " & C1FlexGrid1(i, p * 2).ToString.TrimEnd("："c) & "=? WHERE ID=" & Frm人事报表.Dv1(Frm人事报表.C1FlexGrid1.Row - 1)("ID").ToString, FrmLogin.SystemCon)
                            AddFieldValue(Cmd, C1FlexGrid1(i, p * 2 + 1).ToString)
                            Cmd.ExecuteNonQuery()
                            ' The same value is written into Dv1 so the report grid shows it
                            ' without a reload.
                            Frm人事报表.Dv1(Frm人事报表.C1FlexGrid1.Row - 1)(C1FlexGrid1(i, p * 2).ToString.TrimEnd("："c)) = C1FlexGrid1(i, p * 2 + 1)
                        End If
                    Next
                Next
                If Not IsNothing(PictureBox1.BackgroundImage) Then
                    Cmd = New OleDbCommand("UPDATE 人事档案 SET 相片=? WHERE ID=" & Frm人事报表.Dv1(Frm人事报表.C1FlexGrid1.Row - 1)("ID").ToString, FrmLogin.SystemCon)
                    Dim MyStream1 As New MemoryStream
                    PictureBox1.BackgroundImage.Save(MyStream1, ImageFormat.Jpeg)
                    Dim MyBuff1() As Byte = MyStream1.ToArray
                    MyStream1.Close()
                    Cmd.Parameters.Add(New OleDbParameter("相片", OleDbType.VarBinary, MyBuff1.Length, "相片")).Value = MyBuff1
                    Cmd.ExecuteNonQuery()
                Else
                    ' With no picture on the form, the stored photo is set to Null, so removing
                    ' the picture removes it from the record.
                    Cmd = New OleDbCommand("UPDATE 人事档案 SET 相片=Null WHERE ID=" & Frm人事报表.Dv1(Frm人事报表.C1FlexGrid1.Row - 1)("ID").ToString, FrmLogin.SystemCon)
                    Cmd.ExecuteNonQuery()
                End If
                SaveFlex()
                MsgBox("保存成功！", MsgBoxStyle.Information)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Text that is exactly "True" or "False", as a checkbox cell displays it, is bound as a
    ''' Boolean, and all other text goes through FlexText. Names come from the current count (p0,
    ''' p1, …) only to keep them distinct, because only the order counts.
    ''' </summary>
    Private Sub AddFieldValue(ByVal Command As OleDbCommand, ByVal Text As String)
        If Text = "True" OrElse Text = "False" Then
            Command.Parameters.Add("p" & Command.Parameters.Count.ToString, OleDbType.Boolean).Value = (Text = "True")
        Else
            Command.Parameters.Add("p" & Command.Parameters.Count.ToString, OleDbType.VarWChar).Value = FlexText(Text)
        End If
    End Sub

    ''' <summary>
    ''' Blank cells are stored as NULL rather than empty text: Nothing, DBNull and "" all become
    ''' DBNull, and any other value is converted with CStr.
    ''' </summary>
    Private Function FlexText(ByVal Value As Object) As Object
        If Value Is Nothing OrElse IsDBNull(Value) Then Return DBNull.Value
        Dim Text As String = CStr(Value)
        If Text = "" Then Return DBNull.Value
        Return Text
    End Function

    ''' <summary>
    ''' Replaces the child rows rather than merging them: all 个人经历 and 社会关系 rows of the selected
    ''' record are deleted, then one row is inserted per grid row. Deleting first keeps repeated
    ''' saves from duplicating rows, and an empty grid leaves the record with no child rows.
    ''' </summary>
    Private Sub SaveFlex()
        Cmd = New OleDbCommand("DELETE * FROM 个人经历 WHERE 人事档案ID=" & Frm人事报表.Dv1(Frm人事报表.C1FlexGrid1.Row - 1)("ID").ToString, FrmLogin.SystemCon)
        Cmd.ExecuteNonQuery()
        Cmd = New OleDbCommand("DELETE * FROM 社会关系 WHERE 人事档案ID=" & Frm人事报表.Dv1(Frm人事报表.C1FlexGrid1.Row - 1)("ID").ToString, FrmLogin.SystemCon)
        Cmd.ExecuteNonQuery()
        ' The loop starts at 1 because row 0 is the header row.
        For i As Short = 1 To C1FlexGrid2.Rows.Count - 1
            ' The record ID goes into the SQL as a quoted literal. The six ? markers are filled in
            ' the listed column order by the parameters below.
            Cmd = New OleDbCommand("INSERT INTO 个人经历(人事档案ID,起始日期,结束日期,工作单位,部门,职务,备注) VALUES ('" & _
                                   Frm人事报表.Dv1(Frm人事报表.C1FlexGrid1.Row - 1)("ID").ToString & "',?,?,?,?,?,?)", FrmLogin.SystemCon)
            Cmd.Parameters.Add("起始日期", OleDbType.VarWChar).Value = FlexText(C1FlexGrid2.Rows(i)("起始日期"))
            Cmd.Parameters.Add("结束日期", OleDbType.VarWChar).Value = FlexText(C1FlexGrid2.Rows(i)("结束日期"))
            Cmd.Parameters.Add("工作单位", OleDbType.VarWChar).Value = FlexText(C1FlexGrid2.Rows(i)("工作单位"))
            Cmd.Parameters.Add("部门", OleDbType.VarWChar).Value = FlexText(C1FlexGrid2.Rows(i)("部门"))
            Cmd.Parameters.Add("职务", OleDbType.VarWChar).Value = FlexText(C1FlexGrid2.Rows(i)("职务"))
            Cmd.Parameters.Add("备注", OleDbType.VarWChar).Value = FlexText(C1FlexGrid2.Rows(i)("备注"))
            Cmd.ExecuteNonQuery()
        Next
        For i As Short = 1 To C1FlexGrid3.Rows.Count - 1
            Cmd = New OleDbCommand("INSERT INTO 社会关系(人事档案ID,姓名,与本人关系,工作单位,部门,职务,联系电话,备注) VALUES ('" & _
                                   Frm人事报表.Dv1(Frm人事报表.C1FlexGrid1.Row - 1)("ID").ToString & "',?,?,?,?,?,?,?)", FrmLogin.SystemCon)
            Cmd.Parameters.Add("姓名", OleDbType.VarWChar).Value = FlexText(C1FlexGrid3.Rows(i)("姓名"))
            Cmd.Parameters.Add("与本人关系", OleDbType.VarWChar).Value = FlexText(C1FlexGrid3.Rows(i)("与本人关系"))
            Cmd.Parameters.Add("工作单位", OleDbType.VarWChar).Value = FlexText(C1FlexGrid3.Rows(i)("工作单位"))
            Cmd.Parameters.Add("部门", OleDbType.VarWChar).Value = FlexText(C1FlexGrid3.Rows(i)("部门"))
            Cmd.Parameters.Add("职务", OleDbType.VarWChar).Value = FlexText(C1FlexGrid3.Rows(i)("职务"))
            Cmd.Parameters.Add("联系电话", OleDbType.VarWChar).Value = FlexText(C1FlexGrid3.Rows(i)("联系电话"))
            Cmd.Parameters.Add("备注", OleDbType.VarWChar).Value = FlexText(C1FlexGrid3.Rows(i)("备注"))
            Cmd.ExecuteNonQuery()
        Next
        ' Clearing HasChange marks the child grids as saved.
        HasChange = False
    End Sub

    ''' <summary>
    ''' Opens the formula editor under this title, and on OK reruns the form's load handler so the
    ''' grid reflects the new item definitions.
    ''' </summary>
    Private Sub 人事项目公式_Click(ByVal sender As Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 人事项目公式.Click
        Try
            Dim Frm As New Frm工资公式
            Frm.Text = "人事项目公式"
            If Frm.ShowDialog = DialogResult.OK Then
                FrmGRXX_Load(sender, e)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub BtnNew1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnNew1.Click
        Try
            ' Adding an empty row marks the form as having unsaved child-grid changes.
            C1FlexGrid2.Rows.Count += 1
            HasChange = True
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub BtnDel1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' Requiring more than one row protects the header row, and the row at RowSel is the
            ' one removed.
            If C1FlexGrid2.Rows.Count > 1 Then
                C1FlexGrid2.Rows.Remove(C1FlexGrid2.RowSel)
                HasChange = True
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub BtnNew2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnNew2.Click
        Try
            ' Adds an empty row to the 社会关系 grid and marks it unsaved.
            C1FlexGrid3.Rows.Count += 1
            HasChange = True
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub BtnDel2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDel2.Click
        Try
            ' Keeps the header row of the 社会关系 grid and removes the row at RowSel.
            If C1FlexGrid3.Rows.Count > 1 Then
                C1FlexGrid3.Rows.Remove(C1FlexGrid3.RowSel)
                HasChange = True
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
