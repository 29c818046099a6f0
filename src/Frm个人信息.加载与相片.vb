' Shows one personnel record from Frm人事报表 as a grid of label/value cell pairs. It lets the user
' edit each field with an editor chosen for that field, and it manages the record's photo. Load
' builds the layout from the columns of Frm人事报表.MyTable. AddData then fills the values from the
' row selected in Frm人事报表.C1FlexGrid1 and loads the formula text into Me.Formula. After each edit,
' AfterEdit passes all numeric and date values plus Me.Formula to the script control and writes
' the evaluated results into the formula-coloured cells.
Imports C1.Win.C1FlexGrid '数据网格
Imports C1.Win.C1Ribbon '工具条
Partial Public Class Frm个人信息
    Inherits C1RibbonForm

    ''' <summary>
    ''' Lays out three label/value pairs per row, with labels in columns 0, 2, 4 and values in 1, 3,
    ''' 5; table column 0 is skipped. Example: with table columns 1 to 8, ColIndex runs 0, 2, 4 and
    ''' then reaches 6, which starts a new row, giving rows of 3, 3 and 2 pairs.
    ''' </summary>
    Private Sub FrmGRXX_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            '清空人事资料表格
            Me.C1FlexGrid1.Rows.Count = 0

            Dim Index As Int16
            Dim ColIndex As Int16 = 0
            For Index = 1 To Frm人事报表.MyTable.Columns.Count - 1
                '每行最多6组数据
                If ColIndex > 5 Or Me.C1FlexGrid1.Rows.Count = 0 Then
                    ' A row is added for the first column and again whenever ColIndex passes 5,
                    ' after which the pair restarts at column 0.
                    Me.C1FlexGrid1.Rows.Count += 1
                    ColIndex = 0
                End If

                '设置列名
                Me.C1FlexGrid1.Item(Me.C1FlexGrid1.Rows.Count - 1, ColIndex) = Frm人事报表.MyTable.Columns(Index).ColumnName + "："

                ' Value cells start white. C1FlexGrid1_Click allows editing only in white cells,
                ' and AddData later repaints formula targets light blue.
                Me.C1FlexGrid1.GetCellRange(Me.C1FlexGrid1.Rows.Count - 1, ColIndex + 1).StyleNew.Border.Style = BorderStyleEnum.Double
                Me.C1FlexGrid1.GetCellRange(Me.C1FlexGrid1.Rows.Count - 1, ColIndex + 1).StyleNew.Border.Color = Color.SteelBlue
                Me.C1FlexGrid1.GetCellRange(Me.C1FlexGrid1.Rows.Count - 1, ColIndex + 1).StyleNew.BackColor = Color.White

                ColIndex = ColIndex + 2
            Next
            ' Values are filled only after every label exists, because AddData finds each field by
            ' its label text.
            AddData()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ComboBox1_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.DropDown
        Try
            ' The list is reloaded on every drop-down, so entries changed through the 基础资料 dialog
            ' show the next time it opens.
            ComboBox1.Items.Clear()
            Me.Cmd = New System.Data.OleDb.OleDbCommand("SELECT 项目值 FROM 基础资料 WHERE 选项卡=? ORDER BY 排序 ASC", FrmLogin.SystemCon)
            ' The 选项卡 key is the label cell left of the selected value cell without its trailing
            ' full-width colon, e.g. "学历：" becomes "学历".
            Me.Cmd.Parameters.AddWithValue("选项卡", C1FlexGrid1.Item(C1FlexGrid1.RowSel, C1FlexGrid1.ColSel - 1).ToString.TrimEnd("："))
            Me.Myreader = Cmd.ExecuteReader
            While Me.Myreader.Read
                ComboBox1.Items.Add(Me.Myreader("项目值"))
            End While
            Me.Myreader.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub C1FlexGrid1_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles C1FlexGrid1.AfterEdit
        Try
            ' Runs only when the edited cell holds a value; clearing a cell to DBNull leaves the
            ' computed cells as they were.
            If IsDBNull(Me.C1FlexGrid1.GetData(e.Row, e.Col)) = False Then
                '循环所有“人事档案”信息数据
                Dim FastScriptString As String = "", ColIndex As Int16, RowIndex As Int16
                ' Builds one script assignment per filled field, with the value at column ColIndex
                ' * 2 + 1 and its label at ColIndex * 2. Example: label "工龄：" with value 5 yields
                ' "[工龄]=5". Values that are neither numeric nor dates are not written.
                For ColIndex = 0 To 2
                    For RowIndex = 0 To Me.C1FlexGrid1.Rows.Count - 1
                        '判断数据是否全部已输入
                        If True = IsNumeric(Me.C1FlexGrid1.GetData(RowIndex, ColIndex * 2 + 1)) Then
                            If IsDBNull(Me.C1FlexGrid1.GetData(RowIndex, ColIndex * 2 + 1)) Then
                                FastScriptString += "[" + Me.C1FlexGrid1.GetDataDisplay(RowIndex, ColIndex * 2).TrimEnd("：") + "]=0" + vbLf
                            Else
                                FastScriptString += "[" + Me.C1FlexGrid1.GetDataDisplay(RowIndex, ColIndex * 2).TrimEnd("：") + "]=" + Me.C1FlexGrid1.GetData(RowIndex, ColIndex * 2 + 1).ToString + vbLf
                            End If
                        ElseIf True = IsDate(Me.C1FlexGrid1.GetData(RowIndex, ColIndex * 2 + 1)) Then
                            If IsNothing(Me.C1FlexGrid1.GetData(RowIndex, ColIndex * 2 + 1)) Then
                                FastScriptString += "[" + Me.C1FlexGrid1.GetDataDisplay(RowIndex, ColIndex * 2).TrimEnd("：") + "]=NULL" + vbLf
                            Else
                                ' Dates are wrapped in # for the script, and the cell is rewritten
                                ' in short-date format ("d").
                                FastScriptString += "[" + Me.C1FlexGrid1.GetDataDisplay(RowIndex, ColIndex * 2).TrimEnd("：") + "]=#" + Me.C1FlexGrid1.GetData(RowIndex, ColIndex * 2 + 1).ToString + "#" + vbLf
                                Me.C1FlexGrid1.Item(RowIndex, ColIndex * 2 + 1) = Format(CDate(Me.C1FlexGrid1.GetData(RowIndex, ColIndex * 2 + 1).ToString), "d")
                            End If
                        End If
                    Next
                Next
                ' The formula text comes after all field assignments, so its expressions can read
                ' the values just defined.
                FastScriptString += Me.Formula

                '添加脚本语言到AxScriptControl1脚本控件
                Me.AxScriptControl1.AddCode(FastScriptString)
                '输入 无效（NULL）数据
                For ColIndex = 0 To 2
                    For RowIndex = 0 To Me.C1FlexGrid1.Rows.Count - 1
                        ' Only the light-blue cells that AddData marked as formula targets are
                        ' read back. Each one is evaluated by its bracketed label name and
                        ' overwritten when the script returns something.
                        If Me.C1FlexGrid1.GetCellRange(RowIndex, ColIndex * 2 + 1).StyleNew.BackColor = Color.FromArgb(234, 241, 250) Then
                            Dim obj As Object = Me.AxScriptControl1.Eval("[" + Me.C1FlexGrid1.GetDataDisplay(RowIndex, ColIndex * 2).TrimEnd("：") + "]")
                            If IsNothing(obj) = False Then
                                Me.C1FlexGrid1.Item(RowIndex, ColIndex * 2 + 1) = obj
                            End If
                        End If
                    Next
                Next
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub C1FlexGrid1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles C1FlexGrid1.Click
        Try
            '判断当前列是否为奇数列
            Dim IsOdd As Boolean = Me.C1FlexGrid1.ColSel / 2 <> Me.C1FlexGrid1.ColSel \ 2
            ' Only white value cells become editable; label columns and light-blue formula cells
            ' get AllowEditing = False.
            Dim BackColor As C1.Win.C1FlexGrid.CellRange = Me.C1FlexGrid1.GetCellRange(Me.C1FlexGrid1.RowSel, Me.C1FlexGrid1.ColSel)
            '判断用户当前单击及某行是否为奇数项“人事档案”，且背景色是否为白色（无效值）
            If IsOdd And BackColor.StyleNew.BackColor = Color.White Then
                '设置DropDown控件及TextBox控件无效，可输入
                Me.C1FlexGrid1.Cols(Me.C1FlexGrid1.ColSel).AllowEditing = True
                ' Editor and ComboList belong to the whole column, which every row shares, so both
                ' are reset before choosing the editor for the clicked field.
                Me.C1FlexGrid1.Cols(Me.C1FlexGrid1.ColSel).Editor = Nothing
                Me.C1FlexGrid1.Cols(Me.C1FlexGrid1.ColSel).ComboList = Nothing
                '禁用“基础资料”工具栏
                Me.基础资料.Enabled = False

                Me.Cmd = New System.Data.OleDb.OleDbCommand("SELECT 数据类型 FROM 列属性 WHERE 所属窗体='人事档案' AND 列名=?", FrmLogin.SystemCon)
                Me.Cmd.Parameters.AddWithValue("列名", Me.C1FlexGrid1.Item(Me.C1FlexGrid1.RowSel, Me.C1FlexGrid1.ColSel - 1).ToString.TrimEnd("："))
                ' With DataType fixed at True, each "DataType = (condition)" test is just the
                ' condition. The 部门 label is checked first and overrides its stored type, and each
                ' later branch runs the 列属性 query again.
                Dim DataType As Boolean = True
                If DataType = (Me.C1FlexGrid1.Item(Me.C1FlexGrid1.RowSel, Me.C1FlexGrid1.ColSel - 1).ToString.TrimEnd("：") = "部门") Then
                    '设置“部门”的下拉框时 C1DropDownControl控件
                    部门.DropDownFormClassName = Application.ProductName + ".DropDownForm"
                    ' The drop-down form is named by class as the product name plus
                    ' ".DropDownForm" before 部门 becomes the column editor.
                    Me.C1FlexGrid1.Cols(Me.C1FlexGrid1.ColSel).Editor = Me.部门
                ElseIf DataType = (Me.Cmd.ExecuteScalar = "是/否") Then
                    Me.C1FlexGrid1.Cols(Me.C1FlexGrid1.ColSel).ComboList = "True|False"
                ElseIf DataType = (Me.Cmd.ExecuteScalar = "日期") Then
                    Me.C1FlexGrid1.Cols(Me.C1FlexGrid1.ColSel).Editor = 日期
                    ' Sending Enter opens the date editor immediately instead of waiting for
                    ' another keystroke.
                    System.Windows.Forms.SendKeys.Send("{Enter}")
                ElseIf DataType = (Me.Cmd.ExecuteScalar = "文本") Then
                    '获取“基础资料”选项卡数据行
                    Me.Cmd = New System.Data.OleDb.OleDbCommand("SELECT 项目值 FROM 基础资料 WHERE 选项卡=? ORDER BY 排序 ASC", FrmLogin.SystemCon)
                    Me.Cmd.Parameters.AddWithValue("选项卡", Me.C1FlexGrid1.Item(Me.C1FlexGrid1.RowSel, Me.C1FlexGrid1.ColSel - 1).ToString.TrimEnd("："))
                    ' ExecuteScalar returns Nothing when the 选项卡 has no rows. Fields with 基础资料
                    ' entries get ComboBox1, filled in ComboBox1_DropDown, and the 基础资料 command;
                    ' all others get plain text editing.
                    If IsNothing(Me.Cmd.ExecuteScalar) = False Then
                        Me.C1FlexGrid1.Cols(Me.C1FlexGrid1.ColSel).Editor = ComboBox1
                        '启用“基础资料”工具栏
                        Me.基础资料.Enabled = True
                    Else
                        Me.C1FlexGrid1.Cols(Me.C1FlexGrid1.ColSel).Editor = Nothing       '单元格设置为文本编辑模式
                        System.Windows.Forms.SendKeys.Send("{Enter}")
                    End If
                End If
            Else
                '设置DropDown控件及TextBox控件无效，不可输入
                Me.C1FlexGrid1.Cols(Me.C1FlexGrid1.ColSel).AllowEditing = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    '************************************工具栏命令事件*****************************************
    Private Sub 添加相片_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 添加相片.Click
        Try
            Dim OpenFileDialog As New System.Windows.Forms.OpenFileDialog()
            OpenFileDialog.RestoreDirectory = True
            OpenFileDialog.Filter = "JPEG(*.jpg)|*.jpg|All files (*.*)|*.*"
            If (OpenFileDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK) And (OpenFileDialog.FileName.Length > 0) Then
                ' The old image is disposed only after the picture box holds the new one, so the
                ' control never paints a disposed image. Image.FromFile keeps the chosen file
                ' locked while the image lives.
                Dim OldImage As System.Drawing.Image = Me.PictureBox1.BackgroundImage
                Me.PictureBox1.BackgroundImage = System.Drawing.Image.FromFile(OpenFileDialog.FileName)
                If OldImage IsNot Nothing Then OldImage.Dispose()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 删除相片_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 删除相片.Click
        Try
            If MsgBox("确定删除相片吗？", vbOKCancel + vbInformation) = vbOK Then
                ' The image is detached before it is disposed, for the same reason as when adding
                ' a photo.
                Dim OldImage As System.Drawing.Image = Me.PictureBox1.BackgroundImage
                Me.PictureBox1.BackgroundImage = Nothing
                If OldImage IsNot Nothing Then OldImage.Dispose()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 导出相片_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 导出相片.Click
        Try
            If IsNothing(Me.PictureBox1.BackgroundImage) = False Then
                Dim SaveBmp As New System.Windows.Forms.SaveFileDialog()
                SaveBmp.RestoreDirectory = True
                SaveBmp.Filter = "JPEG(*.jpg)|*.jpg|All files (*.*)|*.*"
                If (SaveBmp.ShowDialog() = System.Windows.Forms.DialogResult.OK) And (SaveBmp.FileName.Length > 0) Then
                    ' Image.Save with only a path writes the image's own format when an encoder
                    ' exists for it, so choosing .jpg does not convert the data.
                    Me.PictureBox1.BackgroundImage.Save(SaveBmp.FileName)
                    MsgBox("导出相片成功！", vbInformation)
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 移动_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 第一.Click, 上一.Click, 下一.Click, 最后.Click
        Try
            ' All four buttons are re-enabled first, and then the ones that would move past an end
            ' are disabled for the new position.
            Me.第一.Enabled = True
            Me.上一.Enabled = True
            Me.下一.Enabled = True
            Me.最后.Enabled = True

            Select Case e.CallerLink.Command.Name
                Case "第一"
                    ' AddData reads Dv1 at Row - 1, so report grid row 1 maps to view row 0, the
                    ' first record.
                    Frm人事报表.C1FlexGrid1.Row = 1
                    Me.第一.Enabled = False
                    Me.上一.Enabled = False
                Case "上一"
                    Frm人事报表.C1FlexGrid1.Row -= 1
                    If Frm人事报表.C1FlexGrid1.Row = 1 Then
                        Me.第一.Enabled = False
                        Me.上一.Enabled = False
                    End If
                Case "下一"
                    Frm人事报表.C1FlexGrid1.Row += 1
                    ' The last record is at Rows.Count - 1; e.g. with 11 rows, reaching row 10
                    ' disables 下一 and 最后.
                    If Frm人事报表.C1FlexGrid1.Row = Frm人事报表.C1FlexGrid1.Rows.Count - 1 Then
                        Me.下一.Enabled = False
                        Me.最后.Enabled = False
                    End If
                Case "最后"
                    Frm人事报表.C1FlexGrid1.Row = Frm人事报表.C1FlexGrid1.Rows.Count - 1
                    Me.下一.Enabled = False
                    Me.最后.Enabled = False
            End Select

            AddData()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 基础资料_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 基础资料.Click
        Try
            Dim Frm As New Frm基础资料()
            ' The key is trimmed of the full-width colon, then '*', then spaces, so "学历 *："
            ' becomes "学历 *", then "学历 ", then "学历".
            Frm.ActItem = Me.C1FlexGrid1.GetDataDisplay(Me.C1FlexGrid1.RowSel, Me.C1FlexGrid1.ColSel - 1).TrimEnd("：").TrimEnd("*").TrimEnd(" ")
            Frm.ShowDialog()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the value cells (the odd column right of each "列名：" label) from the row selected in
    ''' Frm人事报表, or blanks them when adding, with the photo and the history tab shown. Loads the
    ''' 人事项目公式 and colours the cells its "[列名]=…" lines assign, the cells AfterEdit overwrites.
    ''' </summary>
    Private Sub AddData()
        Try
            ' A new record is recognised by the caption 新增个人信息, and its value cells are set to
            ' DBNull instead of being read from Dv1.
            Dim IsNew As Boolean = (Me.Text = "新增个人信息")
            Me.Cmd = New System.Data.OleDb.OleDbCommand("SELECT 人事项目公式 FROM 账套设置", FrmLogin.SystemCon)
            ' Convert.ToString turns a missing row or DBNull into an empty string, so the Split
            ' below still runs.
            Me.Formula = Convert.ToString(Me.Cmd.ExecuteScalar)
            Dim Targets As String = ","
            ' Each line's target is the text between the leading '[' and the ']' just before '='.
            ' Example: "[合计]=[a]+[b]" has '=' at index 4, so Substring(1, 2) gives "合计". Lines
            ' with no '=' or with '=' at index 0 or 1 are skipped.
            For Each Str As String In Me.Formula.Split(vbLf)
                If Str.IndexOf("=") > 1 Then Targets &= Str.Substring(1, Str.IndexOf("=") - 2) & ","
            Next
            For RowIndex As Int16 = 0 To Me.C1FlexGrid1.Rows.Count - 1
                For ColIndex As Int16 = 0 To 2
                    Dim ColName As String = Me.C1FlexGrid1.GetDataDisplay(RowIndex, ColIndex * 2).TrimEnd("：")
                    ' Empty labels are the unused pairs at the end of the last grid row.
                    If ColName <> "" Then
                        If IsNew Then
                            Me.C1FlexGrid1.Item(RowIndex, ColIndex * 2 + 1) = DBNull.Value
                        Else
                            Me.C1FlexGrid1.Item(RowIndex, ColIndex * 2 + 1) = Frm人事报表.Dv1(Frm人事报表.C1FlexGrid1.Row - 1)(ColName)
                        End If
                        ' Targets is wrapped in commas (",合计,") and searched with a comma on each
                        ' side, so a name such as 计 does not match inside 合计.
                        If Targets.IndexOf("," & ColName & ",") <> -1 Then Me.C1FlexGrid1.GetCellRange(RowIndex, ColIndex * 2 + 1).StyleNew.BackColor = Color.FromArgb(234, 241, 250)
                    End If
                Next
            Next
            ' The previous record's photo is disposed before the next one is loaded.
            If Me.PictureBox1.BackgroundImage IsNot Nothing Then Me.PictureBox1.BackgroundImage.Dispose()
            Me.PictureBox1.BackgroundImage = Nothing
            If Not IsNew Then
                Me.Cmd = New System.Data.OleDb.OleDbCommand("SELECT 相片 FROM 人事档案 WHERE ID=?", FrmLogin.SystemCon)
                Me.Cmd.Parameters.AddWithValue("ID", Frm人事报表.Dv1(Frm人事报表.C1FlexGrid1.Row - 1)("ID"))
                Dim Photo As Object = Me.Cmd.ExecuteScalar
                ' The MemoryStream is left open because Image.FromStream needs its stream for the
                ' image's lifetime.
                If Not IsNothing(Photo) AndAlso Not IsDBNull(Photo) Then Me.PictureBox1.BackgroundImage = Image.FromStream(New IO.MemoryStream(CType(Photo, Byte())))
                AddFlex(Me.TabControl1.SelectedTab.Text)
            End If
            ' Cleared last, so the values written during loading leave the form marked as
            ' unchanged.
            HasChange = False
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
