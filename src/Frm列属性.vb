' Lets the user choose, for the form named by this window's Text, which grid columns are shown,
' how wide they are and in what order, as stored in the 列属性 table. Load fills one grid row per
' stored column in saved 排序 order. The up and down buttons and cell edits set HasChange, and Save
' writes every row back and then clears the flag. Closing with unsaved changes asks whether to
' save, and a save that fails keeps the window open.
Imports System.Data.OleDb

Public Class Frm列属性
    ''' <summary>
    ''' Set once any row is moved or edited, and cleared only after Save has updated every row
    ''' without an exception.
    ''' </summary>
    Private HasChange As Boolean
    Private Cmd As OleDbCommand
    Private Myreader As OleDbDataReader
    Private Sub FrmFieldSet_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            If HasChange Then
                Select Case MsgBox("是否保存对数据的更改？", MsgBoxStyle.Critical + MsgBoxStyle.YesNoCancel + MsgBoxStyle.Question)
                    Case MsgBoxResult.Yes
                        Save()
                        ' Save catches its own errors and leaves HasChange set when an update
                        ' fails, so the window stays open instead of dropping the edits.
                        If HasChange Then e.Cancel = True
                    Case MsgBoxResult.Cancel
                        e.Cancel = True
                End Select
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub FrmFieldSet_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Keeps only the header row, so data rows start at index 1, which SelChange and Save
            ' rely on.
            C1FlexGrid1.Rows.Count = 1
            ' Me.Text is the key matched against 所属窗体, so the caption must name the target form
            ' before Load runs; Save uses the same key.
            Cmd = New OleDbCommand("SELECT 列名,显示,列宽,排序 FROM 列属性 WHERE 所属窗体=? ORDER BY 排序 ASC", FrmLogin.SystemCon)
            Cmd.Parameters.AddWithValue("所属窗体", Me.Text)
            Myreader = Cmd.ExecuteReader
            Do While Myreader.Read()
                C1FlexGrid1.Rows.Count += 1
                C1FlexGrid1.Item(C1FlexGrid1.Rows.Count - 1, 0) = Myreader("显示")
                C1FlexGrid1.Item(C1FlexGrid1.Rows.Count - 1, 1) = Myreader("列名")
                C1FlexGrid1.Item(C1FlexGrid1.Rows.Count - 1, 2) = Myreader("列宽")
            Loop
            Myreader.Close()
        Catch ex As Exception
            ' Closes the reader on the error path too, because an OleDb connection cannot run
            ' another command while a reader on it is still open.
            If Myreader IsNot Nothing Then Myreader.Close()
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub btnup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnUp.Click
        Try
            ' For example, moving row 3 up puts it at index 2, and Save then writes 2 as its 排序.
            C1FlexGrid1.Rows(C1FlexGrid1.RowSel).Move(C1FlexGrid1.RowSel - 1)
            HasChange = True
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub btndown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDown.Click
        Try
            C1FlexGrid1.Rows(C1FlexGrid1.RowSel).Move(C1FlexGrid1.RowSel + 1)
            HasChange = True
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub C1FlexGrid1_AfterEdit(ByVal sender As System.Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles C1FlexGrid1.AfterEdit
        HasChange = True
    End Sub

    Private Sub C1FlexGrid1_SelChange(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C1FlexGrid1.SelChange
        Try
            ' With a single data row, RowSel 1 matches Case 1 first, and Rows.Count is 2, so both
            ' buttons end up disabled.
            Select Case C1FlexGrid1.RowSel
                Case Is < 0
                    BtnUp.Enabled = False
                    BtnDown.Enabled = False
                Case 1
                    BtnUp.Enabled = False
                    BtnDown.Enabled = C1FlexGrid1.Rows.Count > 2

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
    Private Sub Save()
        Try
            If HasChange Then
                Dim I As Integer
                ' The row index becomes the new 排序, so the saved order runs 1 to n in grid order,
                ' whatever the old values were.
                For I = 1 To C1FlexGrid1.Rows.Count - 1
                    ' A record is matched by 所属窗体 and 列名, so existing rows are only updated;
                    ' nothing is inserted or deleted.
                    Cmd = New OleDbCommand("UPDATE 列属性 SET 显示=" & C1FlexGrid1.Rows(I).Item("显示").ToString & ",列宽=?,排序=? WHERE 所属窗体=? AND 列名=?", FrmLogin.SystemCon)
                    Cmd.Parameters.AddWithValue("列宽", C1FlexGrid1.Rows(I).Item("列宽").ToString)
                    Cmd.Parameters.AddWithValue("排序", I.ToString)
                    Cmd.Parameters.AddWithValue("所属窗体", Me.Text)
                    Cmd.Parameters.AddWithValue("列名", C1FlexGrid1.Rows(I).Item("列名").ToString)
                    Cmd.ExecuteNonQuery()
                Next
                HasChange = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        ' Does nothing when there are no unsaved changes, because Save checks HasChange first.
        Save()
    End Sub
End Class
