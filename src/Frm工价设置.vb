''' <summary>
''' Edits the 工价 table in a grid, one row per product and process with its 工价 and 废扣工价. Load fills
''' the grid in 排序 order. Add appends a row that is not saved yet. Delete removes a saved row from
''' the database at once. Up and down only move rows in the grid. Save writes every row, inserting
''' rows without an ID and updating the rest, and stores each row's grid position as 排序, so a new
''' order is kept only after saving. Every handler shares the Cmd field, and SelChange enables the
''' buttons to match the selected row.
''' </summary>
Public Class Frm工价设置
    Dim HasChange As Boolean
    ''' <summary>
    ''' Each handler replaces this command with a new one before using it.
    ''' </summary>
    Dim Cmd As OleDb.OleDbCommand
    Dim Myreader As OleDb.OleDbDataReader
    Private Sub BtnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAdd.Click

        Try
            '修改方式：前台增加行
            '最后一行行号加1，即该行为所增行序号
            C1FlexGrid1.Rows.Count += 1

            '增加行不入数据库，待“保存”一起入库
            C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1).Item("工价") = 0
            C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1).Item("废扣工价") = 0
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub BtnDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDel.Click
        Try
            ' Row 0 is the header row and -1 means nothing is selected, so only data rows pass
            ' this check.
            If (C1FlexGrid1.RowSel > 0) Then
                ' A row without an ID was never saved, so only the grid row is removed.
                If Not IsNothing(C1FlexGrid1.Rows(C1FlexGrid1.RowSel).Item("ID")) Then
                    Cmd = New OleDb.OleDbCommand("DELETE * FROM 工价 WHERE ID=?", FrmLogin.SystemCon)
                    Cmd.Parameters.AddWithValue("@ID", C1FlexGrid1.Rows(C1FlexGrid1.RowSel).Item("ID").ToString)
                    Cmd.ExecuteNonQuery()
                End If
                ' If the DELETE throws, this line is skipped and the grid row stays.
                C1FlexGrid1.RemoveItem(C1FlexGrid1.RowSel)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click
        Try
            Dim i As Int16 = 1
            '逐行写入数据库
            Dim RowCount As Int16 = C1FlexGrid1.Rows.Count - 1
            ' The loop starts at 1 to skip the header. The row index becomes 排序, so a row moved to
            ' position 3 is saved with 排序 3.
            For i = 1 To RowCount
                'ID为空，插入
                '此时的i为插入行的新序号
                If IsNothing(C1FlexGrid1.Rows(i).Item("ID")) Then
                    Cmd = New OleDb.OleDbCommand("INSERT INTO 工价(产品,工序,工价,废扣工价,排序) VALUES (?,?,?,?,?)", FrmLogin.SystemCon)
                    ' Joining with "" turns an empty (Nothing) cell into an empty string.
                    Cmd.Parameters.AddWithValue("@产品", "" & C1FlexGrid1.Rows(i).Item("产品"))
                    Cmd.Parameters.AddWithValue("@工序", "" & C1FlexGrid1.Rows(i).Item("工序"))
                    Cmd.Parameters.AddWithValue("@工价", C1FlexGrid1.Rows(i).Item("工价").ToString)
                    Cmd.Parameters.AddWithValue("@废扣工价", C1FlexGrid1.Rows(i).Item("废扣工价").ToString)
                    Cmd.Parameters.AddWithValue("@排序", i.ToString)
                Else
                    Cmd = New OleDb.OleDbCommand("UPDATE 工价 SET 产品=?,工序=?,工价=?,废扣工价=?,排序=? WHERE ID=?", FrmLogin.SystemCon)
                    Cmd.Parameters.AddWithValue("@产品", "" & C1FlexGrid1.Rows(i).Item("产品"))
                    Cmd.Parameters.AddWithValue("@工序", "" & C1FlexGrid1.Rows(i).Item("工序"))
                    Cmd.Parameters.AddWithValue("@工价", C1FlexGrid1.Rows(i).Item("工价").ToString)
                    Cmd.Parameters.AddWithValue("@废扣工价", C1FlexGrid1.Rows(i).Item("废扣工价").ToString)
                    Cmd.Parameters.AddWithValue("@排序", i.ToString)
                    Cmd.Parameters.AddWithValue("@ID", C1FlexGrid1.Rows(i).Item("ID").ToString)
                End If
                Cmd.ExecuteNonQuery()
                ' Storing the new ID as MAX(ID) makes a second Save update this row instead of
                ' inserting it again.
                If IsNothing(C1FlexGrid1.Rows(i).Item("ID")) Then C1FlexGrid1.Rows(i).Item("ID") = New OleDb.OleDbCommand("SELECT MAX(ID) FROM 工价", FrmLogin.SystemCon).ExecuteScalar
            Next
            ' If any row fails, the loop stops and this message is not shown, but the rows before
            ' it are already written.
            MsgBox("保存成功！", MsgBoxStyle.Information)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Frm工价设置_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            '加载下拉框
            CmbGx.DropDownFormClassName = Application.ProductName & ".DropDownForm"
            CmbGx.DropDownForm.Text = "工序"
            C1FlexGrid1.Cols("工序").Editor = CmbGx

            CmbCp.DropDownFormClassName = Application.ProductName & ".DropDownForm"
            CmbCp.DropDownForm.Text = "产品"
            C1FlexGrid1.Cols("产品").Editor = CmbCp

            ' 排序 is used only to order the rows. Save rebuilds it from the row positions.
            Cmd = New OleDb.OleDbCommand("SELECT ID,产品,工序,工价,废扣工价 FROM 工价 ORDER BY 排序 ASC", FrmLogin.SystemCon)
            Myreader = Cmd.ExecuteReader
            While Myreader.Read
                C1FlexGrid1.Rows.Count += 1
                C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1).Item("ID") = Myreader("ID")
                C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1).Item("产品") = Myreader("产品")
                C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1).Item("工序") = Myreader("工序")
                C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1).Item("工价") = Myreader("工价")
                C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1).Item("废扣工价") = Myreader("废扣工价")
            End While
            Myreader.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub btnup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnUp.Click
        Try
            ' If the row cannot be moved, the exception is caught below and its message is shown.
            C1FlexGrid1.Rows(C1FlexGrid1.RowSel).Move(C1FlexGrid1.RowSel - 1)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub btndown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDown.Click
        Try
            C1FlexGrid1.Rows(C1FlexGrid1.RowSel).Move(C1FlexGrid1.RowSel + 1)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub C1FlexGrid1_EnterCell(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C1FlexGrid1.EnterCell
        FrmMdi.ChangeControlIme(sender.Handle)
    End Sub
    Private Sub C1FlexGrid1_SelChange(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C1FlexGrid1.SelChange
        Try
            BtnDel.Enabled = True
            ' Case 1 is checked before the last-row case. With one data row (Rows.Count 2), row 1
            ' matches Case 1, so Up is disabled and Down stays enabled.
            Select Case C1FlexGrid1.RowSel
                Case Is < 0
                    BtnUp.Enabled = False
                    BtnDown.Enabled = False
                    BtnDel.Enabled = False
                Case 1
                    BtnUp.Enabled = False
                    BtnDown.Enabled = True
                Case C1FlexGrid1.Rows.Count - 1
                    BtnUp.Enabled = True
                    BtnDown.Enabled = False
                Case Else
                    BtnUp.Enabled = True
                    BtnDown.Enabled = True
            End Select
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
