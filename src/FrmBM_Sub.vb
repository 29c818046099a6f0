' Add/edit dialog for a code table. The two-character title prefix picks add or edit mode, and the
' rest of the title names both the table and its columns. Load records the original code and name
' in edit mode. Save checks them for duplicates, then runs one INSERT or UPDATE on the shared
' FrmLogin.SystemCon connection.
Imports System.Data.OleDb

Public Class FrmBM_Sub
    ''' <summary>
    ''' Original values, set only in edit mode. Duplicate checks use them to ignore the record's own
    ''' row, and the UPDATE uses OldNO to find that row.
    ''' </summary>
    Dim OldNO As String
    Dim OldName As String
    Dim Cmd As Data.OleDb.OleDbCommand
    Dim Myreader As OleDbDataReader
    '保存
    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        Try
            If TextBox1.Text = "" Then
                ' Substring(2, …) strips the mode prefix, so a title of "增加X" yields X. X is then
                ' used as the table name and as the stem of the X代码 and X名称 columns.
                MsgBox(Me.Text.Substring(2, Len(Me.Text) - 2) & "代码不能为空！", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            Cmd = New Data.OleDb.OleDbCommand("SELECT " & Me.Text.Substring(2, Len(Me.Text) - 2) & "代码 FROM " & Me.Text.Substring(2, Len(Me.Text) - 2) & " WHERE " & Me.Text.Substring(2, Len(Me.Text) - 2) & "代码=?", FrmLogin.SystemCon)
            Cmd.Parameters.AddWithValue("?", TextBox1.Text)
            ' A match counts as a duplicate only if it differs from OldNO, so saving an edited
            ' record with its code unchanged passes. In add mode OldNO is never set, so any
            ' existing row with this code blocks the save.
            If Not IsNothing(Cmd.ExecuteScalar()) And Cmd.ExecuteScalar() <> OldNO Then
                MsgBox("" & Me.Text.Substring(2, Len(Me.Text) - 2) & "代码""" & TextBox1.Text & """已存在！", MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            If TextBox2.Text = "" Then
                MsgBox("" & Me.Text.Substring(2, Len(Me.Text) - 2) & "名称不能为空！", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            Cmd = New Data.OleDb.OleDbCommand("SELECT " & Me.Text.Substring(2, Len(Me.Text) - 2) & "名称 FROM " & Me.Text.Substring(2, Len(Me.Text) - 2) & " WHERE " & Me.Text.Substring(2, Len(Me.Text) - 2) & "名称=?", FrmLogin.SystemCon)
            Cmd.Parameters.AddWithValue("?", TextBox2.Text)
            ' Same rule for the name column, compared against OldName.
            If Not IsNothing(Cmd.ExecuteScalar()) And Cmd.ExecuteScalar() <> OldName Then
                MsgBox("" & Me.Text.Substring(2, Len(Me.Text) - 2) & "名称""" & TextBox2.Text & """已存在！", MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            If Me.Text.Substring(0, 2) = "增加" Then
                ' "<无>" means no parent, and the row is inserted with an empty string as its 上级代码.
                If ComboBox1.Text = "<无>" Then
                    Cmd = New Data.OleDb.OleDbCommand("INSERT INTO " & Me.Text.Substring(2, Len(Me.Text) - 2) & "(" & Me.Text.Substring(2, Len(Me.Text) - 2) & "代码,上级代码," & Me.Text.Substring(2, Len(Me.Text) - 2) & "名称) VALUES (?,'',?)", FrmLogin.SystemCon)
                    Cmd.Parameters.AddWithValue("?", TextBox1.Text)
                    Cmd.Parameters.AddWithValue("?", TextBox2.Text)
                Else
                    Cmd = New Data.OleDb.OleDbCommand("INSERT INTO " & Me.Text.Substring(2, Len(Me.Text) - 2) & "(" & Me.Text.Substring(2, Len(Me.Text) - 2) & "代码,上级代码," & Me.Text.Substring(2, Len(Me.Text) - 2) & "名称) VALUES (?,?,?)", FrmLogin.SystemCon)
                    Cmd.Parameters.AddWithValue("?", TextBox1.Text)
                    Cmd.Parameters.AddWithValue("?", ComboBox1.Text)
                    Cmd.Parameters.AddWithValue("?", TextBox2.Text)
                End If
            Else
                ' With "<无>" this UPDATE leaves 上级代码 out, so the record keeps whatever parent it
                ' already had.
                If ComboBox1.Text = "<无>" Then
                    Cmd = New Data.OleDb.OleDbCommand("UPDATE " & Me.Text.Substring(2, Len(Me.Text) - 2) & " SET " & Me.Text.Substring(2, Len(Me.Text) - 2) & "代码=?," & Me.Text.Substring(2, Len(Me.Text) - 2) & "名称=? WHERE " & Me.Text.Substring(2, Len(Me.Text) - 2) & "代码=?", FrmLogin.SystemCon)
                    Cmd.Parameters.AddWithValue("?", TextBox1.Text)
                    Cmd.Parameters.AddWithValue("?", TextBox2.Text)
                    ' The WHERE uses the old code, so the code itself can change: editing code 01
                    ' to 02 updates the row where 代码 = 01.
                    Cmd.Parameters.AddWithValue("?", If(OldNO, ""))
                Else
                    Cmd = New Data.OleDb.OleDbCommand("UPDATE " & Me.Text.Substring(2, Len(Me.Text) - 2) & " SET " & Me.Text.Substring(2, Len(Me.Text) - 2) & "代码=?,上级代码=?," & Me.Text.Substring(2, Len(Me.Text) - 2) & "名称=? WHERE " & Me.Text.Substring(2, Len(Me.Text) - 2) & "代码=?", FrmLogin.SystemCon)
                    Cmd.Parameters.AddWithValue("?", TextBox1.Text)
                    Cmd.Parameters.AddWithValue("?", ComboBox1.Text)
                    Cmd.Parameters.AddWithValue("?", TextBox2.Text)
                    Cmd.Parameters.AddWithValue("?", If(OldNO, ""))
                End If
            End If
            Cmd.ExecuteNonQuery()
            ' Only reached after the write succeeds, so the caller sees OK only when the table
            ' changed. Any failure shows the exception message and leaves the dialog open.
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub FrmBM_Sub_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Label1.Text = Me.Text.Substring(2, Len(Me.Text) - 2) & "代码"
            Label2.Text = Me.Text.Substring(2, Len(Me.Text) - 2) & "名称"

            If Me.Text.Substring(0, 2) = "修改" Then
                ' The caller must fill TextBox1 and TextBox2 before the form loads, or the
                ' originals are captured as empty.
                OldNO = TextBox1.Text
                OldName = TextBox2.Text
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Shared by both text boxes, so each one's handle is passed to FrmMdi.ChangeControlIme when it
    ''' gains focus.
    ''' </summary>
    Private Sub TextBox1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.Enter, TextBox2.Enter
        Try
            FrmMdi.ChangeControlIme(sender.Handle)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
