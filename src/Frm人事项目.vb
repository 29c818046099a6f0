' Manages the extra columns of the 人事档案 table. Each add, delete or rename changes the table's
' schema with ALTER TABLE, then updates the matching 列属性 row tagged 所属窗体='人事档案'. After each add,
' delete or rename, AddFlex reloads the grid from 列属性. Row order changed with Up and Down is
' written to 列属性.排序 only when OK is pressed. All commands run on the shared connection
' FrmLogin.SystemCon.
Imports System.Data.OleDb
Public Class Frm人事项目
    ''' <summary>
    ''' Shared by every handler; each method creates a new command before use, so no command state
    ''' carries over between them.
    ''' </summary>
    Dim Cmd As OleDbCommand
    Dim Myreader As OleDbDataReader
    ''' <summary>
    ''' Brackets a column name for use in SQL text, e.g. 工资 becomes [工资]. Empty names and names
    ''' containing a bracket throw, because a bracket inside would end the quoted name early.
    ''' </summary>
    Private Shared Function QuoteName(ByVal name As String) As String
        If String.IsNullOrEmpty(name) OrElse name.IndexOfAny(New Char() {"["c, "]"c}) >= 0 Then
            Throw New ArgumentException("列名""" & name & """无效，不能为空或包含方括号。")
        End If
        Return "[" & name & "]"
    End Function
    ''' <summary>
    ''' Maps the type names stored in 列属性.数据类型 to column types for ALTER TABLE, e.g. 文本 becomes
    ''' TEXT(255). Any other text throws before a schema command runs.
    ''' </summary>
    Private Shared Function ColumnType(ByVal lx As String) As String
        Select Case lx
            Case "实数" : Return "DOUBLE"
            Case "整数" : Return "INTEGER"
            Case "文本" : Return "TEXT(255)"
            Case "日期" : Return "DATE"
            Case "是/否" : Return "BIT"
            Case Else
                Throw New ArgumentException("不支持的数据类型""" & lx & """。")
        End Select
    End Function
    Private Sub AddFlex(ByVal s As String)
        Try
            ' Keeps only header row 0, so data row i holds sort position i; column 0 is the name,
            ' 1 the type, 2 the fixed flag.
            C1FlexGrid1.Rows.Count = 1

            Cmd = New OleDbCommand("SELECT 列名,数据类型,固定项目 FROM 列属性 WHERE 所属窗体='人事档案' ORDER BY 排序 ASC", FrmLogin.SystemCon)
            Myreader = Cmd.ExecuteReader
            While Myreader.Read
                C1FlexGrid1.Rows.Count += 1
                C1FlexGrid1(C1FlexGrid1.Rows.Count - 1, 0) = Myreader("列名")
                C1FlexGrid1(C1FlexGrid1.Rows.Count - 1, 1) = Myreader("数据类型")
                C1FlexGrid1(C1FlexGrid1.Rows.Count - 1, 2) = Myreader("固定项目")
            End While
            Myreader.Close()
            ' Reselects the row named s, so a column that was just added or renamed stays selected
            ' after the reload.
            C1FlexGrid1.Row = C1FlexGrid1.FindRow(s, 1, 0, True, True, True)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub Frm人事项目_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Call AddFlex("")
            ' The handler is attached only after the first fill, so loading the grid does not run
            ' Flex_SelChange; later reloads do run it.
            AddHandler C1FlexGrid1.SelChange, AddressOf Flex_SelChange
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub BtnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnNew.Click
        Try
            Dim f As New Frm人事项目_子项
            f.CmbLx.Text = "文本"
            If f.ShowDialog = DialogResult.OK Then
                ' Only a name not already in column 0 is added. The ALTER runs first, so if it
                ' throws, 列属性 is left untouched.
                If C1FlexGrid1.FindRow(f.CmbName.Text, 1, 0, True, True, True) = -1 Then
                    Cmd = New OleDbCommand("ALTER TABLE 人事档案 ADD COLUMN " & QuoteName(f.CmbName.Text) & " " & ColumnType(f.CmbLx.Text), FrmLogin.SystemCon)
                    Cmd.ExecuteNonQuery()
                    Cmd = New OleDbCommand("SELECT MAX(排序) FROM 列属性 WHERE 所属窗体='人事档案'", FrmLogin.SystemCon)
                    If Not IsNothing(Cmd.ExecuteScalar) Then
                        ' One past the current highest 排序, e.g. a maximum of 7 gives 8, so the new
                        ' column is listed last.
                        Dim nextOrder As Object = Cmd.ExecuteScalar + 1
                        ' OleDb parameters are positional: the AddWithValue calls must follow the
                        ' order of the ? marks, and the names are ignored.
                        Cmd = New OleDbCommand("INSERT INTO 列属性(所属窗体,排序,列名,数据类型) VALUES ('人事档案',?,?,?)", FrmLogin.SystemCon)
                        Cmd.Parameters.AddWithValue("@排序", nextOrder)
                        Cmd.Parameters.AddWithValue("@列名", f.CmbName.Text)
                        Cmd.Parameters.AddWithValue("@数据类型", f.CmbLx.Text)
                        Cmd.ExecuteNonQuery()
                    End If
                Else
                    MsgBox("列""" & f.CmbName.Text & """已存在！", MsgBoxStyle.Exclamation)
                End If
                ' Reloads even when the name was a duplicate; the existing row of that name is
                ' then selected.
                Call AddFlex(f.CmbName.Text)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub BtnDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDelete.Click
        Try
            If MsgBox("确定删除项目""" + C1FlexGrid1(C1FlexGrid1.RowSel, 0) + """吗？", MsgBoxStyle.OkCancel + MsgBoxStyle.Information) = MsgBoxResult.Ok Then
                ' ExecuteScalar returns the first non-null value in the column, or Nothing when no
                ' row holds data. The second warning therefore appears only when data would be
                ' lost.
                Cmd = New OleDbCommand("SELECT " + QuoteName(C1FlexGrid1(C1FlexGrid1.RowSel, 0).ToString) + " FROM 人事档案 WHERE " + QuoteName(C1FlexGrid1(C1FlexGrid1.RowSel, 0).ToString) + " IS NOT NULL", FrmLogin.SystemCon)
                If Not IsNothing(Cmd.ExecuteScalar) Then
                    If MsgBox("项目""" + C1FlexGrid1(C1FlexGrid1.RowSel, 0) + """已存在人事数据,确定永久删除此项目和相关联的人事数据吗？", MsgBoxStyle.OkCancel + MsgBoxStyle.Exclamation) = MsgBoxResult.Cancel Then
                        Exit Sub
                    End If
                End If
                ' The column is dropped before its 列属性 row is deleted, so a failed drop leaves the
                ' list unchanged.
                Cmd = New OleDbCommand("ALTER TABLE 人事档案 DROP " + QuoteName(C1FlexGrid1(C1FlexGrid1.RowSel, 0).ToString), FrmLogin.SystemCon)
                Cmd.ExecuteNonQuery()
                Cmd = New OleDbCommand("DELETE * FROM 列属性 WHERE 所属窗体='人事档案' AND 列名=?", FrmLogin.SystemCon)
                Cmd.Parameters.AddWithValue("@列名", C1FlexGrid1(C1FlexGrid1.RowSel, 0).ToString)
                Cmd.ExecuteNonQuery()
                Call AddFlex("")
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub BtnModify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnModify.Click
        Try
            Dim f As New Frm人事项目_子项
            f.CmbName.Text = C1FlexGrid1(C1FlexGrid1.RowSel, 0)
            f.CmbLx.Text = C1FlexGrid1(C1FlexGrid1.RowSel, 1)
            f.CmbLx.Enabled = False
            If f.ShowDialog = DialogResult.OK Then
                ' Select Case True takes the first true case: an unchanged name exits without
                ' reloading, a free name is renamed, and any other name collides with an existing
                ' one.
                Select Case True
                    Case f.CmbName.Text = C1FlexGrid1(C1FlexGrid1.RowSel, 0)
                        Exit Sub
                    Case C1FlexGrid1.FindRow(f.CmbName.Text, 1, 0, True, True, True) = -1 And f.CmbName.Text <> C1FlexGrid1(C1FlexGrid1.RowSel, 0)
                        Dim newName As String = QuoteName(f.CmbName.Text)
                        Dim oldName As String = QuoteName(C1FlexGrid1(C1FlexGrid1.RowSel, 0).ToString)
                        ' The rename works as add, copy, then drop, with the type kept from the
                        ' old column. The copy must run before the drop, or every row's value is
                        ' lost.
                        Cmd = New OleDbCommand("ALTER TABLE 人事档案 ADD COLUMN " & newName & " " & ColumnType(f.CmbLx.Text), FrmLogin.SystemCon)
                        Cmd.ExecuteNonQuery()
                        Cmd = New OleDbCommand("UPDATE 人事档案 SET " & newName & "=" + oldName, FrmLogin.SystemCon)
                        Cmd.ExecuteNonQuery()
                        Cmd = New OleDbCommand("ALTER TABLE 人事档案 DROP " + oldName, FrmLogin.SystemCon)
                        Cmd.ExecuteNonQuery()
                        ' The WHERE clause uses the old name read from the grid, which still holds
                        ' it because the reload comes afterwards.
                        Cmd = New OleDbCommand("UPDATE 列属性 SET 列名=?,数据类型=? WHERE 列名=? AND 所属窗体='人事档案'", FrmLogin.SystemCon)
                        Cmd.Parameters.AddWithValue("@新列名", f.CmbName.Text)
                        Cmd.Parameters.AddWithValue("@数据类型", f.CmbLx.Text)
                        Cmd.Parameters.AddWithValue("@列名", C1FlexGrid1(C1FlexGrid1.RowSel, 0).ToString)
                        Cmd.ExecuteNonQuery()
                    Case Else
                        MsgBox("列""" & f.CmbName.Text & """已存在！", MsgBoxStyle.Exclamation)
                End Select
                Call AddFlex(f.CmbName.Text)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub BtnUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnUp.Click
        Try
            ' Moves the row only in the grid; Flex_SelChange disables Up on row 1, so the header
            ' row is never displaced.
            C1FlexGrid1.Rows(C1FlexGrid1.RowSel).Move(C1FlexGrid1.RowSel - 1)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub BtnDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDown.Click
        Try
            C1FlexGrid1.Rows(C1FlexGrid1.RowSel).Move(C1FlexGrid1.RowSel + 1)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        Try
            ' Writes the grid order back: data row i gets 排序 = i, e.g. the third data row gets 3.
            For i As Int16 = 1 To C1FlexGrid1.Rows.Count - 1
                Cmd = New OleDbCommand("UPDATE 列属性 SET 排序=" + i.ToString + "  WHERE 列名=? AND 所属窗体='人事档案'", FrmLogin.SystemCon)
                Cmd.Parameters.AddWithValue("@列名", C1FlexGrid1(i, 0).ToString)
                Cmd.ExecuteNonQuery()
            Next
            ' Setting DialogResult closes the form when it is shown modally; on an exception it
            ' stays open.
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Flex_SelChange(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            ' All four buttons are enabled first; the checks below then disable what does not
            ' apply to the selected row.
            BtnUp.Enabled = True : BtnDown.Enabled = True : BtnModify.Enabled = True : BtnDelete.Enabled = True
            If C1FlexGrid1.RowSel > 0 Then
                ' Fixed items can still be reordered but cannot be modified or deleted.
                If C1FlexGrid1.Rows(C1FlexGrid1.RowSel)("固定") = True Then
                    BtnModify.Enabled = False : BtnDelete.Enabled = False
                End If
            End If
            ' With a single data row, RowSel is 1 and Case 1 matches first, so only Up is
            ' disabled.
            Select Case C1FlexGrid1.RowSel
                Case 1
                    BtnUp.Enabled = False
                Case C1FlexGrid1.Rows.Count - 1
                    BtnDown.Enabled = False
            End Select
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
