' Lets the user define how each output column of a bank payroll text file is laid out, then
' previews that file from the grid on Frm工资报表, saves it, and stores the layout in the 银行格式 table.
' Each tab stands for one output column, and its settings live in one row of the Flex array. A
' single editor panel, Panel1, is moved onto whichever tab is selected; its controls are loaded
' from that tab's row and written back to it as they change. Load fills Flex from the database
' before the tabs exist, BtnPreview reads Flex and the grid to build the text, and BtnOK rewrites
' the table from Flex in one transaction.
Imports C1.Win.C1FlexGrid
Imports System.Data.OleDb

Public Class Frm银行文件格式
    Dim HasChange As Boolean
    Dim Cmd As OleDbCommand
    Dim Myreader As OleDbDataReader
    ''' <summary>
    ''' Per-column settings, indexed by tab position (rows 0 to 20): column 1 is the item name, 2
    ''' the prefix, 3 the suffix, 4 the width type, 5 the total character count, 6 the pad side and
    ''' 7 the pad character name; column 0 is not used. Rows of removed tabs keep their values, so
    ''' re-adding a tab shows them again.
    ''' </summary>
    Dim Flex(20, 7) As String

    Private Sub CheckBox1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles 显示表头.CheckedChanged
        Try
            表头.Enabled = 显示表头.Checked
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the tab list to match 列数. It has no Handles clause; Load attaches it only after the
    ''' saved settings are in place, so setting 列数 from the database does not rebuild the tabs
    ''' midway.
    ''' </summary>
    Private Sub 列数_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' The shared editor panel is parked on the first tab first, because removing a page
            ' from the collection takes its child controls with it.
            Me.TabControl1.TabPages(0).Controls.Add(Me.Panel1)
            If Me.TabControl1.TabPages.Count > 列数.Value Then
                ' Removes pages from the end down to index 列数; for example, 5 tabs with 列数 = 3
                ' removes indices 4 and 3. Growing adds pages numbered Count+1 to 列数, with
                ' captions like 第4列.
                For i As Int16 = Me.TabControl1.TabPages.Count - 1 To Convert.ToInt16(列数.Value) Step -1
                    Me.TabControl1.TabPages.RemoveAt(i)
                Next
            Else
                For i As Int16 = Me.TabControl1.TabPages.Count + 1 To Convert.ToInt16(列数.Value)
                    Dim table As New TabPage
                    table.Text = "第" & i.ToString & "列"
                    table.BackColor = SystemColors.Window
                    Me.TabControl1.TabPages.Add(table)
                Next
            End If
            ' The SelectedIndexChanged event fires only when the index actually changes, but the
            ' panel was already put on tab 0 above.
            Me.TabControl1.SelectedIndex = 0
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub Frm银行文件格式_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Fills the 项目 choices with the visible, non-yes/no column names of the 银行代发表 form, in
            ' their 排序 order.
            Cmd = New OleDbCommand("SELECT 列名 FROM 列属性 WHERE 所属窗体='银行代发表' AND 数据类型<>'是/否' AND 显示=TRUE ORDER BY 排序 ASC", FrmLogin.SystemCon)
            Myreader = Cmd.ExecuteReader
            While Myreader.Read
                Me.项目.Items.Add(Myreader("列名"))
            End While
            Myreader.Close()
            项目.Text = ""
            前缀.Text = ""
            后缀.Text = ""
            宽度类型.Text = "实际宽度"
            总字符数.Value = 30
            前加.Text = "前"
            后加.Text = "空格"

            '--------------------------------------------------------------
            Cmd = New OleDbCommand("SELECT * FROM 银行格式", FrmLogin.SystemCon)
            Myreader = Cmd.ExecuteReader
            Dim i As Int16 = 0
            ' Each stored row is one output column, in read order, and Flex row i receives column
            ' i's settings. The form-wide fields (header, column count, separator, flags) are
            ' repeated in every row, so the last row read decides them.
            While Myreader.Read
                显示表头.Checked = Myreader("显示表头")
                千分符.Checked = Myreader("千分符")
                小数点.Checked = Myreader("小数点")
                表头.Text = Myreader("表头")
                列数.Value = Myreader("列数")
                分隔符.Text = Myreader("分隔符")
                Flex(i, 1) = Myreader("项目")
                Flex(i, 2) = Myreader("前缀")
                Flex(i, 3) = Myreader("后缀")
                Flex(i, 4) = Myreader("宽度类型")
                Flex(i, 5) = Myreader("总字符数")
                Flex(i, 6) = Myreader("前加")
                Flex(i, 7) = Myreader("后加")
                i += 1
            End While
            Myreader.Close()
            列数_ValueChanged(sender, e)
            TabControl1_SelectedIndexChanged(sender, e)
            AddHandler 列数.ValueChanged, AddressOf 列数_ValueChanged
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub 宽度类型_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 宽度类型.SelectedIndexChanged
        Try
            ' Panel2 is enabled only for 固定宽度, the one width type that BtnPreview pads.
            If 宽度类型.Text = "固定宽度" Then Panel2.Enabled = True Else Panel2.Enabled = False

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Copies the selected tab's Flex row into the shared editor controls, storing defaults (实际宽度,
    ''' 30, 前) into empty cells so that preview and save see them too. Each assignment also raises
    ''' 内容_TextChanged, which writes the same value back.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        Try
            项目.Text = Flex(TabControl1.SelectedIndex, 1)
            前缀.Text = Flex(TabControl1.SelectedIndex, 2)
            后缀.Text = Flex(TabControl1.SelectedIndex, 3)
            If Flex(TabControl1.SelectedIndex, 4) = "" Then
                Flex(TabControl1.SelectedIndex, 4) = "实际宽度"
                宽度类型.Text = "实际宽度"
            Else
                宽度类型.Text = Flex(TabControl1.SelectedIndex, 4)
            End If
            If Flex(TabControl1.SelectedIndex, 5) = "" Then
                Flex(TabControl1.SelectedIndex, 5) = 30
                总字符数.Value = 30
            Else
                总字符数.Value = Flex(TabControl1.SelectedIndex, 5)
            End If
            If Flex(TabControl1.SelectedIndex, 6) = "" Then
                Flex(TabControl1.SelectedIndex, 6) = "前"
                前加.Text = "前"
            Else
                前加.Text = Flex(TabControl1.SelectedIndex, 6)
            End If
            If Flex(TabControl1.SelectedIndex, 7) = "" Then
                后加.Text = Flex(TabControl1.SelectedIndex, 7) = "空格"
                后加.Text = "空格"
            Else
                后加.Text = Flex(TabControl1.SelectedIndex, 7)
            End If
            If 宽度类型.Text = "固定宽度" Then Panel2.Enabled = True Else Panel2.Enabled = False
            ' Moves the single editor panel onto the newly selected tab.
            TabControl1.SelectedTab.Controls.Add(Me.Panel1)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Writes an edited control's value into the selected tab's Flex row. The column is chosen by
    ''' the late-bound Name of the sender, so the control names must match these cases.
    ''' </summary>
    Private Sub 内容_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 项目.TextChanged, 前缀.TextChanged, 后缀.TextChanged, 宽度类型.TextChanged, 总字符数.ValueChanged, 前加.TextChanged, 后加.TextChanged
        Try
            Select Case sender.name
                Case "项目"
                    Flex(TabControl1.SelectedIndex, 1) = Me.项目.Text
                Case "前缀"
                    Flex(TabControl1.SelectedIndex, 2) = 前缀.Text
                Case "后缀"
                    Flex(TabControl1.SelectedIndex, 3) = 后缀.Text
                Case "宽度类型"
                    Flex(TabControl1.SelectedIndex, 4) = 宽度类型.Text
                Case "总字符数"
                    Flex(TabControl1.SelectedIndex, 5) = 总字符数.Value
                Case "前加"
                    Flex(TabControl1.SelectedIndex, 6) = 前加.Text
                Case "后加"
                    Flex(TabControl1.SelectedIndex, 7) = 后加.Text

            End Select
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click
        Try
            If RichTextBox1.Text <> "" Then
                Dim myFile As New SaveFileDialog
                myFile.Filter = "银行引出文本文件 (*.txt)|*.txt"
                myFile.AddExtension = True
                myFile.FileName = "工资文件"
                If myFile.ShowDialog = DialogResult.OK Then
                    ' TextTextOleObjs writes plain text, with a text representation in place of
                    ' OLE objects, rather than RTF.
                    RichTextBox1.SaveFile(myFile.FileName, RichTextBoxStreamType.TextTextOleObjs)
                    MsgBox("引出""" & myFile.FileName & """成功！", MsgBoxStyle.Information)
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the whole preview from the report grid on Frm工资报表 and the Flex settings; the grid's
    ''' data is read from row 1 to its last row.
    ''' </summary>
    Private Sub BtnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPreview.Click
        Try
            RichTextBox1.Text = ""
            If 显示表头.Checked And 表头.Text <> "" Then
                RichTextBox1.Text = 表头.Text & vbNewLine

                For i As Int16 = 0 To Frm工资报表.C1FlexGrid1.Cols.Count - 1
                    ' For each Double or Integer column, the sum of grid rows 1 to the last
                    ' replaces the placeholder [caption] in the header text. [日期] is replaced by
                    ' today's short date inside this same loop, so it is replaced only when the
                    ' grid has at least one such column.
                    If Frm工资报表.C1FlexGrid1.Cols(i).DataType Is GetType(Double) Or Frm工资报表.C1FlexGrid1.Cols(i).DataType Is GetType(Integer) Then
                        Dim hjd As Double = (Frm工资报表.C1FlexGrid1.Aggregate(AggregateEnum.Sum, Frm工资报表.C1FlexGrid1.GetCellRange(1, Frm工资报表.C1FlexGrid1.Cols.IndexOf(Frm工资报表.C1FlexGrid1.Cols(i).Caption), Frm工资报表.C1FlexGrid1.Rows.Count - 1, Frm工资报表.C1FlexGrid1.Cols.IndexOf(Frm工资报表.C1FlexGrid1.Cols(i).Caption)), AggregateFlags.None))
                        ' For example, a sum of 12345.6 formats as 12,345.60; with both 千分符 and
                        ' 小数点 checked it becomes 1234560.
                        Dim hjds As String = Format(hjd, "###" & "," & "##0.00")
                        If 千分符.Checked Then hjds = hjds.Replace(",", "")
                        If 小数点.Checked Then hjds = hjds.Replace(".", "")
                        RichTextBox1.Text = RichTextBox1.Text.Replace("[" & Frm工资报表.C1FlexGrid1.Cols(i).Caption & "]", hjds).Replace("[日期]", Date.Today.ToShortDateString)
                    End If
                Next
            End If
            For i As Int16 = 1 To Frm工资报表.C1FlexGrid1.Rows.Count - 1
                For ii As Int16 = 0 To TabControl1.TabCount - 1
                    ' Each field is built from the prefix, then the display text of the grid
                    ' column found by Cols.IndexOf on the stored item name (with the same comma
                    ' and point removal), then the suffix.
                    Dim js As String = "" & Flex(ii, 2)
                    If Flex(ii, 1) <> "" Then
                        Dim zbz As String = Frm工资报表.C1FlexGrid1.GetDataDisplay(i, Frm工资报表.C1FlexGrid1.Cols.IndexOf(Flex(ii, 1)))
                        If 千分符.Checked Then zbz = zbz.Replace(",", "")
                        If 小数点.Checked Then zbz = zbz.Replace(".", "")
                        js &= zbz
                    End If

                    js &= Flex(ii, 3)
                    If Flex(ii, 4) = "固定宽度" Then
                        ' Fixed width is measured in single-byte units: each character whose Asc
                        ' code falls outside 0 to 255 lowers the pad target by one, so it counts
                        ' as two. For example, width 10 and a field of two such characters plus 01
                        ' gives kd = 8, and padding to 8 characters yields 10 units.
                        Dim kd As Int16 = Flex(ii, 5)
                        For iii As Int16 = 0 To js.Length - 1
                            If Asc(js.Substring(iii, 1)) < 0 Or Asc(js.Substring(iii, 1)) > 255 Then kd -= 1
                        Next
                        ' Padding happens only when the character count is below the width; longer
                        ' fields are left as they are, not cut. Side 前 pads on the left and 后 on
                        ' the right; the pad name 零 becomes 0 and 空格 a space. The replace acts on
                        ' every space in the field, not only on the padding.
                        If js.Length < Flex(ii, 5) Then
                            Dim lx As String = Flex(ii, 6)
                            If lx = "前" Then
                                js = js.PadLeft(kd).Replace(" ", Flex(ii, 7).Replace("零", "0").Replace("空格", " "))
                            ElseIf lx = "后" Then
                                js = js.PadRight(kd).Replace(" ", Flex(ii, 7).Replace("零", "0").Replace("空格", " "))
                            End If
                        End If
                    End If
                    RichTextBox1.Text &= js
                    '分割符
                    If ii <> TabControl1.TabCount - 1 Then
                        Dim a As String = Me.分隔符.Text
                        If a = "逗号" Then
                            RichTextBox1.Text &= ","
                        ElseIf a = "空格" Then
                            RichTextBox1.Text &= " "
                        ElseIf a = "制表符" Then
                            RichTextBox1.Text &= vbTab
                        Else
                            RichTextBox1.Text &= 分隔符.Text
                        End If
                    End If
                Next
                ' Rows are joined with a line feed, with none after the last row.
                If i <> Frm工资报表.C1FlexGrid1.Rows.Count - 1 Then RichTextBox1.Text &= vbLf
            Next

            If RichTextBox1.Text <> "" Then BtnSave.Enabled = True
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Replaces the whole 银行格式 table with one row per tab inside one transaction, so a failure
    ''' leaves the old layout in place.
    ''' </summary>
    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        Dim tr As OleDbTransaction = Nothing
        Try
            tr = FrmLogin.SystemCon.BeginTransaction()
            Cmd = New OleDbCommand("DELETE * FROM 银行格式", FrmLogin.SystemCon, tr)
            Cmd.ExecuteNonQuery()
            For i As Int16 = 0 To TabControl1.TabCount - 1
                ' OLE DB ? placeholders are bound by position, so the AddWithValue order must
                ' match the column list; the parameter names play no part in binding.
                Cmd = New OleDbCommand("INSERT INTO 银行格式(表头,列数,分隔符,项目,前缀,后缀,宽度类型,总字符数,前加,后加,显示表头,千分符,小数点) VALUES (?,?,?,?,?,?,?,?,?,?,?,?,?)", FrmLogin.SystemCon, tr)
                Cmd.Parameters.AddWithValue("@表头", "" & 表头.Text)
                Cmd.Parameters.AddWithValue("@列数", "" & 列数.Text)
                Cmd.Parameters.AddWithValue("@分隔符", "" & 分隔符.Text)
                Cmd.Parameters.AddWithValue("@项目", "" & Flex(i, 1))
                Cmd.Parameters.AddWithValue("@前缀", "" & Flex(i, 2))
                Cmd.Parameters.AddWithValue("@后缀", "" & Flex(i, 3))
                Cmd.Parameters.AddWithValue("@宽度类型", "" & Flex(i, 4))
                Cmd.Parameters.AddWithValue("@总字符数", "" & Flex(i, 5))
                Cmd.Parameters.AddWithValue("@前加", "" & Flex(i, 6))
                Cmd.Parameters.AddWithValue("@后加", "" & Flex(i, 7))
                ' CInt of a Boolean gives -1 for True and 0 for False, stored here as text.
                Cmd.Parameters.AddWithValue("@显示表头", CInt(显示表头.Checked).ToString)
                Cmd.Parameters.AddWithValue("@千分符", CInt(千分符.Checked).ToString)
                Cmd.Parameters.AddWithValue("@小数点", CInt(小数点.Checked).ToString)
                Cmd.ExecuteNonQuery()
            Next
            tr.Commit()
            ' Setting DialogResult closes the form when it is shown modally.
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
            ' Rolls back only if the transaction still has a connection, which it loses once it
            ' has been committed or rolled back.
            If tr IsNot Nothing AndAlso tr.Connection IsNot Nothing Then tr.Rollback()
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 内容_enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles 前缀.Enter, 后缀.Enter, 宽度类型.Enter, 项目.Enter, 项目.Enter, 表头.Enter, 总字符数.ValueChanged, 前加.Enter, 后加.Enter, 分隔符.Enter
        Try
            FrmMdi.ChangeControlIme(sender.Handle)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
