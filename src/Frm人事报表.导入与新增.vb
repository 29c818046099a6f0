' Imports worksheet rows into the 人事档案 table, opens the add dialog that matches the current
' report, and saves resized grid column widths to 列属性. Import makes two passes over the chosen
' worksheet rows: first a type check of every mapped cell against the grid column's data type,
' then a row-by-row insert that also seeds 工资表 and reloads the form after each row. The SelChange
' handler of C1FlexGrid1 is detached before the first pass and reattached on every exit after that
' point. SplitContainer1 stays hidden while the import runs. All SQL uses the shared Cmd field on
' FrmLogin.SystemCon with positional ? parameters, so the order in which parameters are added must
' match the order of the placeholders.
Imports C1.Win.C1FlexGrid
Imports System.Data.OleDb
Partial Public Class Frm人事报表
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    Private Sub 导入_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 导入.Click
        Me.SplitContainer1.Hide()
        ' 职员代码 is the key used below to skip duplicates and to delete rows when 覆盖导入 is checked,
        ' so import cannot start without it.
        If Me.MyTable.Columns.IndexOf("职员代码") = -1 Then
            MsgBox("导入人事档案数据需要参照""职员代码""字段,系统找不到该字段！", MsgBoxStyle.Exclamation, Nothing)
            Me.SplitContainer1.Show()
            Return
        End If

        Dim frm As New Frm导入
        ' The mapping grid gets one row per table column except ID, in MyTable column order; that
        ' order later becomes the order of the SELECT list.
        For Y As Short = 0 To Me.MyTable.Columns.Count - 1
            If Me.MyTable.Columns(Y).ColumnName <> "ID" Then
                frm.C1FlexGrid1.Rows.Count += 1
                frm.C1FlexGrid1.Rows(frm.C1FlexGrid1.Rows.Count - 1)("表格列名") = Me.MyTable.Columns(Y).ColumnName
            End If
        Next
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            RemoveHandler Me.C1FlexGrid1.SelChange, AddressOf Me.C1FlexGrid1_SelChange
            ' Finds the mapping row for 职员代码. If no worksheet column is chosen for it, the import
            ' aborts and the handler is restored.
            If IsNothing(frm.C1FlexGrid1.Rows(frm.C1FlexGrid1.FindRow("职员代码", 1, 0, True, True, True)).Item("工作表列名")) Or frm.C1FlexGrid1.Rows(frm.C1FlexGrid1.FindRow("职员代码", 1, 0, True, True, True)).Item("工作表列名") = "" Then
                MsgBox("导入数据必须设置""职员代码""参照字段！", MsgBoxStyle.Exclamation, Nothing)
                AddHandler Me.C1FlexGrid1.SelChange, AddressOf Me.C1FlexGrid1_SelChange
                Me.SplitContainer1.Show()
                Return
            Else
                Frm导入数据报告.Show()
                Frm导入数据报告.RichTextBox1.Clear()
                ' 全部 overrides the chosen range with every row from 1 to the last row of Flex.
                If frm.全部.Checked = True Then
                    frm.起始行.Value = 1
                    frm.终止行.Value = frm.Flex.Rows.Count - 1
                End If

                ' False1 turns false on any bad cell, but the loops keep going so that every bad
                ' cell is listed in the report before the import is refused.
                Dim False1 As Boolean = True
                Frm导入数据报告.RichTextBox1.Text += "正在进行数据关系性检查..." + vbCrLf
                For Z As Short = Convert.ToInt16(frm.起始行.Value) To Convert.ToInt16(frm.终止行.Value)
                    For F As Short = 1 To frm.C1FlexGrid1.Rows.Count - 1
                        Dim True1 As Boolean = True
                        ' True1 is always True, so each test compares its condition with True.
                        ' Mapping rows with no worksheet column, or with a name Flex lacks, are
                        ' skipped.
                        If True1 = (frm.C1FlexGrid1.Rows(F).Item("工作表列名") = "" Or frm.Flex.Cols.IndexOf(CStr(frm.C1FlexGrid1.Rows(F).Item("工作表列名"))) = -1) Then
                            Continue For
                        End If

                        If True1 = IsNothing(frm.Flex.Rows(Z).Item(frm.C1FlexGrid1.Rows(F).Item("工作表列名"))) Then
                            Continue For
                        ElseIf True1 = (Me.C1FlexGrid1.Cols(frm.C1FlexGrid1.Rows(F).Item("表格列名")).DataType.ToString = "System.DateTime" And Not (IsDate(frm.Flex.Rows(Z).Item(frm.C1FlexGrid1.Rows(F).Item("工作表列名"))))) Then
                            ' The reported coordinates are worksheet row Z and mapping-grid row F.
                            Frm导入数据报告.RichTextBox1.Text += "工作表单元格(" + Z.ToString + "," + F.ToString + ")数据不属于日期类型！" + vbCrLf
                            False1 = False
                        ElseIf True1 = (Me.C1FlexGrid1.Cols(frm.C1FlexGrid1.Rows(F).Item("表格列名")).DataType.ToString = "System.Boolean" And Not (TypeName(frm.Flex.Rows(Z).Item(frm.C1FlexGrid1.Rows(F).Item("工作表列名"))) = "Boolean")) Then
                            Frm导入数据报告.RichTextBox1.Text += "工作表单元格(" + Z.ToString + "," + F.ToString + ")数据不属于逻辑类型！" + vbCrLf
                            False1 = False
                        ElseIf True1 = ((Me.C1FlexGrid1.Cols(frm.C1FlexGrid1.Rows(F).Item("表格列名")).DataType.ToString = "System.Double" Or Me.C1FlexGrid1.Cols(frm.C1FlexGrid1.Rows(F).Item("表格列名")).DataType.ToString = "System.Int32") And Not (IsNumeric(frm.Flex.Rows(Z).Item(frm.C1FlexGrid1.Rows(F).Item("工作表列名"))))) Then
                            Frm导入数据报告.RichTextBox1.Text += "工作表单元格(" + Z.ToString + "," + F.ToString + ")数据不属于数字类型！" + vbCrLf
                            False1 = False
                        End If
                    Next
                Next
                If Not (False1) Then
                    MsgBox("数据关系性检查不通过！请检查...", MsgBoxStyle.Exclamation, Nothing)
                    AddHandler Me.C1FlexGrid1.SelChange, AddressOf Me.C1FlexGrid1_SelChange
                    Me.SplitContainer1.Show()
                    Return
                Else
                    Frm导入数据报告.RichTextBox1.Text += "数据关系性检查通过！开始导入..." + vbCrLf
                End If

                ' Each row builds its own SELECT list, with NULL for unmapped or empty cells and a
                ' ? placeholder plus a value in ColValues for the rest.
                For A As Short = Convert.ToInt16(frm.起始行.Value) To Convert.ToInt16(frm.终止行.Value)
                    Dim ColSelect As String = ""
                    Dim ColValues As New System.Collections.Generic.List(Of Object)
                    Dim 职员代码 As String = ""
                    Frm导入数据报告.RichTextBox1.Text += "正在导入工作表第" + A.ToString + "行..." + vbCrLf
                    For S As Short = 1 To frm.C1FlexGrid1.Rows.Count - 1
                        Dim True2 As Boolean = True
                        If True2 = (frm.C1FlexGrid1.Rows(S).Item("工作表列名") = "" Or frm.Flex.Cols.IndexOf(CStr(frm.C1FlexGrid1.Rows(S).Item("工作表列名"))) = -1) Then
                            ColSelect += "NULL AS " + frm.C1FlexGrid1.Rows(S).Item("表格列名").ToString + ","
                        ElseIf True2 = IsNothing(frm.Flex.Rows(A).Item(frm.C1FlexGrid1.Rows(S).Item("工作表列名"))) Then
                            ColSelect += "NULL AS " + frm.C1FlexGrid1.Rows(S).Item("表格列名").ToString + ","
                        ElseIf True2 = (frm.C1FlexGrid1.Rows(S).Item("表格列名") = "职员代码") Then
                            ColSelect += "? AS " + frm.C1FlexGrid1.Rows(S).Item("表格列名").ToString + ","
                            ' Values go through ImportValue, so Boolean text becomes the numbers
                            ' the database stores.
                            ColValues.Add(ImportValue(frm.Flex.Rows(A).Item(frm.C1FlexGrid1.Rows(S).Item("工作表列名")).ToString))
                            职员代码 = frm.Flex.Rows(A).Item(frm.C1FlexGrid1.Rows(S).Item("工作表列名")).ToString
                        Else
                            ColSelect += "? AS " + frm.C1FlexGrid1.Rows(S).Item("表格列名").ToString + ","
                            ColValues.Add(ImportValue(frm.Flex.Rows(A).Item(frm.C1FlexGrid1.Rows(S).Item("工作表列名")).ToString))
                        End If
                    Next
                    ' Deleting first lets the duplicate guard in the next INSERT pass. Without
                    ' 覆盖导入, a row whose code already exists is skipped.
                    If frm.覆盖导入.Checked = True Then
                        Cmd = New OleDbCommand("DELETE * FROM 人事档案 WHERE 职员代码=?", FrmLogin.SystemCon)
                        Cmd.Parameters.AddWithValue("职员代码", 职员代码)
                        Cmd.ExecuteNonQuery()
                    End If

                    ' TOP 1 over 账套设置 yields exactly one row built from the placeholders. The
                    ' WHERE subquery makes the insert add nothing when the code already exists,
                    ' yet "成功" is still reported.
                    Cmd = New OleDbCommand("INSERT INTO 人事档案 SELECT TOP 1 " & ColSelect.TrimEnd(",") & " FROM 账套设置 WHERE (SELECT COUNT(*) FROM 人事档案 WHERE 职员代码=?)=0", FrmLogin.SystemCon)
                    For Each V As Object In ColValues
                        Cmd.Parameters.AddWithValue("值", V)
                    Next
                    ' This parameter fills the ? in the WHERE clause, which comes after all value
                    ' placeholders, so it must be added last.
                    Cmd.Parameters.AddWithValue("职员代码", 职员代码)
                    Cmd.ExecuteNonQuery()

                    ' Adds a 工资表 row for every staff record that has none, not only the one just
                    ' imported. 月份 is the current period with "年" turned into "." and "月" removed.
                    Cmd = New OleDbCommand("INSERT INTO 工资表 SELECT ? AS 月份,人事档案.ID AS 人事档案ID FROM 人事档案 WHERE (SELECT COUNT(*) FROM 工资表 WHERE 工资表.人事档案ID=人事档案.ID)=0", FrmLogin.SystemCon)
                    Cmd.Parameters.AddWithValue("月份", FrmMdi.当前期间.Text.Replace("年", ".").Replace("月", ""))
                    Cmd.ExecuteNonQuery()

                    Frm导入数据报告.RichTextBox1.Text += "成功" + vbCrLf

                    ' The form is reloaded after every row, so the grid reflects each insert
                    ' before the next row runs.
                    Me.FrmRSDAGL_Load(sender, e)
                Next

                AddHandler Me.C1FlexGrid1.SelChange, AddressOf Me.C1FlexGrid1_SelChange
            End If
        End If
        Me.SplitContainer1.Show()
    End Sub

    ''' <summary>
    ''' "True" and "False" become -1 and 0, VB's numeric Boolean values. Any other text is passed
    ''' through unchanged and is converted by the database.
    ''' </summary>
    Private Function ImportValue(ByVal Text As String) As Object
        If Text = "False" Then Return 0
        If Text = "True" Then Return -1
        Return Text
    End Function

    Private Sub 新增_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 新增.Click
        Try
            ' The form's title picks which dialog opens. Any title not listed does nothing.
            Select Case Me.Text
                Case "人事档案"
                    Dim frm As New Frm个人信息
                    ' Clearing the grid row means no existing record is selected, so the dialog
                    ' starts with no current record. This branch does not reload the form here.
                    Me.C1FlexGrid1.Row = -1
                    frm.Text = "新增个人信息"
                    frm.ShowDialog()
                Case "人员变动"
                    Dim frm As New Frm人员变动
                    If frm.ShowDialog = Windows.Forms.DialogResult.OK Then Me.FrmRSDAGL_Load(sender, e)
                Case "人员奖惩"
                    Dim frm As New Frm人员奖惩
                    If frm.ShowDialog = Windows.Forms.DialogResult.OK Then Me.FrmRSDAGL_Load(sender, e)
                Case "职称评定"
                    Dim frm As New Frm职称评定
                    If frm.ShowDialog = Windows.Forms.DialogResult.OK Then Me.FrmRSDAGL_Load(sender, e)
                Case "培训管理"
                    Dim frm As New Frm培训管理
                    If frm.ShowDialog = Windows.Forms.DialogResult.OK Then Me.FrmRSDAGL_Load(sender, e)
                Case "考评管理"
                    Dim frm As New Frm考评管理
                    If frm.ShowDialog = Windows.Forms.DialogResult.OK Then Me.FrmRSDAGL_Load(sender, e)
                Case "合同管理"
                    Dim frm As New Frm合同管理
                    If frm.ShowDialog = Windows.Forms.DialogResult.OK Then Me.FrmRSDAGL_Load(sender, e)
                Case "证照管理"
                    Dim frm As New Frm证照管理
                    If frm.ShowDialog = Windows.Forms.DialogResult.OK Then Me.FrmRSDAGL_Load(sender, e)
                Case "物品管理"
                    Dim frm As New Frm物品管理
                    If frm.ShowDialog = Windows.Forms.DialogResult.OK Then Me.FrmRSDAGL_Load(sender, e)
                Case "招聘计划"
                    Dim frm As New Frm招聘计划()
                    If frm.ShowDialog = Windows.Forms.DialogResult.OK Then Me.FrmRSDAGL_Load(sender, e)
                Case "人才储备"
                    Dim frm As New Frm人才信息
                    ' The second tab page is removed before the dialog is shown for talent-pool
                    ' entries.
                    frm.TabControl1.TabPages.RemoveAt(1)
                    If frm.ShowDialog = Windows.Forms.DialogResult.OK Then Me.FrmRSDAGL_Load(sender, e)
            End Select
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub C1FlexGrid1_AfterResizeColumn(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles C1FlexGrid1.AfterResizeColumn
        Try
            ' Width is stored as text, keyed by the form title and the column caption. If no row
            ' matches, nothing is saved.
            Cmd = New OleDbCommand("UPDATE 列属性 SET 列宽=? WHERE 所属窗体=? AND 列名=?", FrmLogin.SystemCon)
            Cmd.Parameters.AddWithValue("列宽", Me.C1FlexGrid1.Cols(e.Col).Width.ToString)
            Cmd.Parameters.AddWithValue("所属窗体", Me.Text)
            Cmd.Parameters.AddWithValue("列名", Me.C1FlexGrid1.Cols(e.Col).Caption)
            Cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
