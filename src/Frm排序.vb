' Lets the user choose and order the sort columns for the window whose caption is in Me.Text, and
' saves the choice as a comma-separated "name ASC/DESC" string in the 排序 table of the system
' database. On load, the saved string fills C1FlexGrid2 (chosen columns with direction) and the
' remaining visible columns fill C1FlexGrid1. Add and Del move names between the two grids, and Up
' and Down reorder rows in whichever grid is active. The GotFocus handlers set HighLight, which
' SelChange, Up and Down read to decide which grid is active. OK rebuilds Sort, inserts or updates
' the stored row, and returns DialogResult.OK.
Imports System.Data.OleDb
Public Class Frm排序
    ''' <summary>
    ''' Shared by every handler; each query replaces it with a new command on FrmLogin.SystemCon.
    ''' </summary>
    Dim Cmd As OleDbCommand
    Dim Myreader As OleDbDataReader
    ''' <summary>
    ''' Filled by BtnOK_Click, for example "单价 ASC,日期 DESC". It is Friend so code holding the form
    ''' can read it.
    ''' </summary>
    Friend Sort As String
    Private Sub Frm排序_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            '设置排序结果中升降序列的编辑器为ComboBox1
            Me.C1FlexGrid2.Cols(1).Editor = Me.ComboBox1
            '加载排序结果到C1FlexGrid2
            '从系统库中的排序表中读出排序结果,以逗号隔开
            Cmd = New OleDbCommand("SELECT 排序结果 FROM 排序 WHERE 所属窗体=?", FrmLogin.SystemCon)
            ' The form caption is the key, so each owner window keeps its own saved sort.
            Cmd.Parameters.AddWithValue("所属窗体", Me.Text)
            ' ExecuteScalar returns Nothing when no row matches. The query is executed again for
            ' each check and for the split.
            If IsNothing(Cmd.ExecuteScalar) = False Then
                If Cmd.ExecuteScalar <> "" Then
                    '将排序结果拆成数组，放到C1FlexGrid2
                    For Each Item As String In Cmd.ExecuteScalar.Split(",")
                        Me.C1FlexGrid2.Rows.Count += 1
                        ' Strips the direction suffix, so "日期 DESC" becomes "日期".
                        Me.C1FlexGrid2.Rows(Me.C1FlexGrid2.Rows.Count - 1).Item("名称") = Item.Replace(" ASC", "").Replace(" DESC", "")
                        ' Takes the text from the first space to the end and maps it to the
                        ' display label, so " DESC" becomes "↓降".
                        Me.C1FlexGrid2.Rows(Me.C1FlexGrid2.Rows.Count - 1).Item("升降序") = Item.Substring(Item.IndexOf(" "), Len(Item) - Item.IndexOf(" ")).Replace(" ASC", "↑升").Replace(" DESC", "↓降")
                    Next
                End If
            End If
            '加载可选序列到C1FlexGrid1
            '读出所有显示字段
            Cmd = New OleDbCommand("SELECT 列名 FROM 列属性 WHERE 所属窗体=? AND 显示=TRUE  ORDER BY 排序 ASC", FrmLogin.SystemCon)
            Cmd.Parameters.AddWithValue("所属窗体", Me.Text)
            Myreader = Cmd.ExecuteReader()
            Do While Myreader.Read()
                '防止重复添加
                If Me.C1FlexGrid2.FindRow(Myreader.Item("列名").ToString, 0, 0, True, True, True) = -1 Then
                    Me.C1FlexGrid1.Rows.Count += 1
                    Me.C1FlexGrid1.Rows(Me.C1FlexGrid1.Rows.Count - 1).Item("名称") = Myreader.Item("列名")
                End If
            Loop
            ' Closing the reader frees the shared connection for later commands.
            Myreader.Close()
        Catch ex As Exception
            ' Errors are only shown to the user; the form stays open.
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub BtnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAdd.Click, C1FlexGrid1.DoubleClick
        Try
            '将C1FlexGrid1中选定的项目移到C1FlexGrid2中
            If Me.C1FlexGrid1.RowSel >= 0 Then
                Me.C1FlexGrid2.Rows.Count += 1
                Me.C1FlexGrid2.Rows(Me.C1FlexGrid2.Rows.Count - 1).Item("名称") = Me.C1FlexGrid1.Rows(Me.C1FlexGrid1.RowSel).Item("名称")
                '1到2 默认为“↑升”
                Me.C1FlexGrid2.Rows(Me.C1FlexGrid2.Rows.Count - 1).Item("升降序") = "↑升"
                ' The row is removed only after its name is copied, so the column leaves the
                ' available list.
                Me.C1FlexGrid1.Rows.Remove(Me.C1FlexGrid1.RowSel)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Also handles double-click on C1FlexGrid2. The direction is dropped, and adding the column
    ''' again resets it to "↑升".
    ''' </summary>
    Private Sub BtnDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDel.Click, C1FlexGrid2.DoubleClick
        Try
            If Me.C1FlexGrid2.RowSel >= 0 Then
                Me.C1FlexGrid1.Rows.Count += 1
                Me.C1FlexGrid1.Rows(Me.C1FlexGrid1.Rows.Count - 1).Item("名称") = Me.C1FlexGrid2.Rows(Me.C1FlexGrid2.RowSel).Item("名称")

                Me.C1FlexGrid2.Rows.Remove(Me.C1FlexGrid2.RowSel)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Handles both grids. Add stays enabled unless no available columns remain.
    ''' </summary>
    Private Sub C1FlexGrid1_AfterRowColChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles C1FlexGrid1.AfterRowColChange, C1FlexGrid2.AfterRowColChange
        Try
            Me.BtnAdd.Enabled = True
            If (Me.C1FlexGrid1.Rows.Count = 0) Then
                Me.BtnAdd.Enabled = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub C1FlexGrid1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles C1FlexGrid1.GotFocus
        Try
            ' HighLight also marks the active grid for Flex_SelChange, BtnUp_Click and
            ' BtnDown_Click.
            Me.C1FlexGrid1.HighLight = C1.Win.C1FlexGrid.HighLightEnum.Always
            Me.C1FlexGrid2.HighLight = C1.Win.C1FlexGrid.HighLightEnum.Never
            Me.BtnAdd.Enabled = True
            Me.BtnDel.Enabled = False
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub C1FlexGrid2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles C1FlexGrid2.GotFocus
        Try
            Me.C1FlexGrid2.HighLight = C1.Win.C1FlexGrid.HighLightEnum.Always
            Me.C1FlexGrid1.HighLight = C1.Win.C1FlexGrid.HighLightEnum.Never
            Me.BtnAdd.Enabled = False
            Me.BtnDel.Enabled = True
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Flex_SelChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles C1FlexGrid1.SelChange, C1FlexGrid2.SelChange
        Try
            '排外
            Me.BtnUp.Enabled = True
            Me.BtnDown.Enabled = True
            Dim I As Integer
            ' Disables Up on the first row and Down on the last. For example, with 3 rows, RowSel
            ' 2 disables Down. With a single row, both buttons are disabled.
            If Me.C1FlexGrid1.HighLight = C1.Win.C1FlexGrid.HighLightEnum.Always Then
                I = Me.C1FlexGrid1.RowSel
                If I = 0 Then
                    Me.BtnUp.Enabled = False
                End If
                If I = Me.C1FlexGrid1.Rows.Count - 1 Then
                    Me.BtnDown.Enabled = False
                End If
            Else
                I = Me.C1FlexGrid2.RowSel
                If I = 0 Then
                    Me.BtnUp.Enabled = False
                End If
                If I = Me.C1FlexGrid2.Rows.Count - 1 Then
                    Me.BtnDown.Enabled = False
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    Private Sub BtnUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnUp.Click
        Try
            If Me.C1FlexGrid1.HighLight = C1.Win.C1FlexGrid.HighLightEnum.Always Then
                ' Moves the selected row one index up. Flex_SelChange keeps this button disabled
                ' on row 0.
                Me.C1FlexGrid1.Rows(Me.C1FlexGrid1.RowSel).Move(Me.C1FlexGrid1.RowSel - 1)
            Else
                Me.C1FlexGrid2.Rows(Me.C1FlexGrid2.RowSel).Move(Me.C1FlexGrid2.RowSel - 1)
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub BtnDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDown.Click
        Try
            If Me.C1FlexGrid1.HighLight = C1.Win.C1FlexGrid.HighLightEnum.Always Then
                ' Moves the selected row one index down. The button is disabled on the last row.
                Me.C1FlexGrid1.Rows(Me.C1FlexGrid1.RowSel).Move(Me.C1FlexGrid1.RowSel + 1)
            Else
                Me.C1FlexGrid2.Rows(Me.C1FlexGrid2.RowSel).Move(Me.C1FlexGrid2.RowSel + 1)
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        Try
            '遍历C1FlexGrid2中每一行，将每个项目连接成字符串
            Sort = ""
            For I As Int16 = 0 To Me.C1FlexGrid2.Rows.Count - 1
                '↑升
                If Me.C1FlexGrid2.Rows(I).Item("升降序") = "↑升" Then
                    Sort = Sort & Me.C1FlexGrid2.Rows(I).Item("名称").ToString & " ASC,"
                    '↓降
                ElseIf Me.C1FlexGrid2.Rows(I).Item("升降序") = "↓降" Then
                    Sort = Sort & Me.C1FlexGrid2.Rows(I).Item("名称").ToString & " DESC,"
                End If
            Next
            ' Drops the trailing comma. For example, "单价 ASC,日期 DESC," becomes "单价 ASC,日期 DESC".
            ' An empty grid gives an empty string.
            Sort = Sort.TrimEnd(","c)

            Cmd = New OleDbCommand("SELECT 排序结果 FROM 排序 WHERE 所属窗体=?", FrmLogin.SystemCon)
            Cmd.Parameters.AddWithValue("所属窗体", Me.Text)
            ' Inserts a row the first time this form saves, and updates the existing row
            ' afterwards.
            If IsNothing(Cmd.ExecuteScalar) = True Then
                Cmd = New OleDbCommand("INSERT INTO 排序(所属窗体,排序结果) VALUES (?,?)", FrmLogin.SystemCon)
                Cmd.Parameters.AddWithValue("所属窗体", Me.Text)
                Cmd.Parameters.AddWithValue("排序结果", Sort)
            Else
                Cmd = New OleDbCommand("UPDATE 排序 SET 排序结果=? WHERE 所属窗体=?", FrmLogin.SystemCon)
                ' OLE DB parameters bind by position, so they are added in the order of the ?
                ' placeholders.
                Cmd.Parameters.AddWithValue("排序结果", Sort)
                Cmd.Parameters.AddWithValue("所属窗体", Me.Text)
            End If
            Cmd.ExecuteNonQuery() '执行
            ' Signals success to the code that opened the dialog and closes the form.
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
