' Edits one record of the 人才储备 table over OleDb on the connection FrmLogin.SystemCon. When ID is
' set before the form loads, Load reads that row into the controls and keeps its 人才编号 in OldNo,
' and BtnOK later writes the controls back with an UPDATE; with ID empty, BtnOK runs an INSERT
' instead. Combo boxes rebuild their lists from 基础资料 each time they drop down. The second tab
' lists this record's interview rows where 是否录用 is FALSE. All handlers reuse the Cmd and Myreader
' fields and report exceptions with MsgBox.
Imports System.Data.OleDb
Public Class Frm人才信息
    Dim Cmd As OleDbCommand
    Dim Myreader As OleDbDataReader
    ''' <summary>
    ''' Set by the caller before the form is shown. An empty string means a new record; any other
    ''' value must convert with CInt, which Load, BtnOK and the tab handler all do.
    ''' </summary>
    Friend ID As String
    ''' <summary>
    ''' 人才编号 as it was when loaded, so BtnOK's duplicate check can skip the record's own number. It
    ''' stays Nothing for a new record.
    ''' </summary>
    Dim OldNo As String
    Private Sub Frm人才信息_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            If ID <> "" Then
                Cmd = New OleDbCommand("SELECT * FROM 人才储备 WHERE ID=?", FrmLogin.SystemCon)
                Cmd.Parameters.AddWithValue("@ID", CInt(ID))
                Myreader = Cmd.ExecuteReader()
                ' If no row matches, the loop body never runs and the controls keep their initial
                ' values.
                While Myreader.Read
                    OldNo = Myreader("人才编号")
                    人才编号.Text = Myreader("人才编号")
                    姓名.Text = Myreader("姓名")
                    性别.Text = Myreader("性别")
                    婚姻状况.Text = Myreader("婚姻状况")
                    民族.Text = Myreader("民族")
                    健康状况.Text = Myreader("健康状况")
                    政治面貌.Text = Myreader("政治面貌")
                    籍贯.Text = Myreader("籍贯")
                    学历.Text = Myreader("学历")
                    毕业学校.Text = Myreader("毕业学校")
                    专业.Text = Myreader("专业")
                    期待薪资.Value = Myreader("期待薪资")
                    身份证号.Text = Myreader("身份证号")
                    人才分类.Text = Myreader("人才分类")
                    人才等级.Text = Myreader("人才等级")
                    所获证书.Text = Myreader("所获证书")
                    教育简历.Text = Myreader("教育简历")
                    要求.Text = Myreader("要求")
                    特长.Text = Myreader("特长")
                    爱好.Text = Myreader("爱好")
                    电子邮件.Text = Myreader("电子邮件")
                    联系地址.Text = Myreader("联系地址")
                    联系电话.Text = Myreader("联系电话")
                    邮政编码.Text = Myreader("邮政编码")
                    岗位.Text = Myreader("应聘岗位")
                    招聘来源.Text = Myreader("招聘来源")
                    备注.Text = Myreader("备注")
                    ' Date columns are tested for DBNull because a picker's Value cannot take
                    ' DBNull. 毕业日期 is also ticked so that BtnOK saves the loaded date.
                    If Not IsDBNull(Myreader("出生年月")) Then 出生年月.Value = Myreader("出生年月")
                    If Not IsDBNull(Myreader("毕业日期")) Then
                        毕业日期.Checked = True
                        毕业日期.Value = Myreader("毕业日期")
                    End If
                End While
                Myreader.Close()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' Closes the reader when an exception skipped the Close above. An open reader on the
            ' shared connection would block the next command run on it.
            If Myreader IsNot Nothing AndAlso Not Myreader.IsClosed Then Myreader.Close()
        End Try
    End Sub

    ''' <summary>
    ''' One handler serves every listed combo box. The control's Name is the 选项卡 value in 基础资料, so a
    ''' new combo box needs a matching Name and rows there.
    ''' </summary>
    Private Sub ComboBox_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles 民族.DropDown, 性别.DropDown, 政治面貌.DropDown, 婚姻状况.DropDown, 人才分类.DropDown, 人才等级.DropDown, 健康状况.DropDown, 学历.DropDown, 籍贯.DropDown, 岗位.DropDown, 招聘来源.DropDown
        Try
            ' The list is cleared on every drop-down so that repeated opens don't add the items
            ' twice. Any edits to 基础资料 then show up the next time the list opens.
            sender.Items.Clear()
            Cmd = New OleDbCommand("SELECT 项目值 FROM 基础资料 WHERE 选项卡=? ORDER BY 排序 ASC", FrmLogin.SystemCon)
            ' sender is typed Object, so .name and .Items are late-bound and need Option Strict
            ' Off.
            Cmd.Parameters.AddWithValue("@选项卡", sender.name)
            Myreader = Cmd.ExecuteReader()
            While Myreader.Read
                sender.Items.Add(Myreader("项目值"))
            End While
            Myreader.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        Dim FA, FB As String
        Try
            ' The checks run in order, and only the first empty required field is reported before
            ' the handler stops.
            If 人才编号.Text = "" Then
                MsgBox("人才编号不能为空！", MsgBoxStyle.Exclamation)
            ElseIf 姓名.Text = "" Then
                MsgBox("姓名不能为空！", MsgBoxStyle.Exclamation)
            ElseIf 性别.Text = "" Then
                MsgBox("性别不能为空！", MsgBoxStyle.Exclamation)
            ElseIf 婚姻状况.Text = "" Then
                MsgBox("婚姻状况不能为空！", MsgBoxStyle.Exclamation)
            ElseIf 民族.Text = "" Then
                MsgBox("民族不能为空！", MsgBoxStyle.Exclamation)
            ElseIf 健康状况.Text = "" Then
                MsgBox("健康状况不能为空！", MsgBoxStyle.Exclamation)
            ElseIf 政治面貌.Text = "" Then
                MsgBox("政治面貌不能为空！", MsgBoxStyle.Exclamation)
            ElseIf 籍贯.Text = "" Then
                MsgBox("籍贯不能为空！", MsgBoxStyle.Exclamation)
            ElseIf 岗位.Text = "" Then
                MsgBox("应聘岗位不能为空！", MsgBoxStyle.Exclamation)
            Else
                ' Looks for another row that already uses the typed number. Example: OldNo "R001"
                ' and typed "R002", where R002 exists: a row comes back and the save stops. Typed
                ' "R001" again: the <> clause rules the row out, so no row comes back.
                Cmd = New OleDbCommand("SELECT 人才编号 FROM 人才储备 WHERE 人才编号=? AND 人才编号<>?", FrmLogin.SystemCon)
                Cmd.Parameters.AddWithValue("@人才编号", 人才编号.Text)
                ' For a new record OldNo is Nothing, so "" is sent. The typed number is never
                ' empty at this point, so nothing is excluded.
                Cmd.Parameters.AddWithValue("@OldNo", If(OldNo, ""))
                ' ExecuteScalar returns Nothing when no row matches.
                If Not IsNothing(Cmd.ExecuteScalar) Then
                    MsgBox("人才编号" & Chr(34) & 人才编号.Text & Chr(34) & "已存在！", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
                ' When a box is unchecked, FA or FB stays Nothing. In VB, Nothing = "" is True, so
                ' the matching parameter becomes DBNull. The ToShortDateString and CDate round
                ' trip keeps only the date part.
                If 出生年月.Checked Then FA = 出生年月.Value.ToShortDateString
                If 毕业日期.Checked Then FB = 毕业日期.Value.ToShortDateString
                If ID = "" Then
                    Cmd = New OleDbCommand("INSERT INTO 人才储备(人才编号,姓名,性别,出生年月,婚姻状况,政治面貌,民族,健康状况,籍贯,学历,毕业学校,专业,毕业日期,期待薪资,身份证号,人才分类,人才等级,所获证书,教育简历,要求,爱好,特长,电子邮件,联系地址,联系电话,邮政编码,应聘岗位,招聘来源,备注) " &
                        "VALUES (?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)", FrmLogin.SystemCon)
                Else
                    Cmd = New OleDbCommand("UPDATE 人才储备 SET 人才编号=?,姓名=?,性别=?,出生年月=?,婚姻状况=?,政治面貌=?,民族=?,健康状况=?," &
                        "籍贯=?,学历=?,毕业学校=?,专业=?,毕业日期=?,期待薪资=?,身份证号=?,人才分类=?,人才等级=?,所获证书=?," &
                        "教育简历=?,要求=?,爱好=?,特长=?,电子邮件=?,联系地址=?,联系电话=?," &
                        "邮政编码=?,应聘岗位=?,招聘来源=?,备注=? WHERE ID=?", FrmLogin.SystemCon)
                End If
                ' OleDb binds "?" placeholders by position and ignores the names. The order of
                ' these calls must match the column order in both the INSERT and the UPDATE.
                With Cmd.Parameters
                    .AddWithValue("@人才编号", 人才编号.Text)
                    .AddWithValue("@姓名", 姓名.Text)
                    .AddWithValue("@性别", 性别.Text)
                    .AddWithValue("@出生年月", If(FA = "", DBNull.Value, CObj(CDate(FA))))
                    .AddWithValue("@婚姻状况", 婚姻状况.Text)
                    .AddWithValue("@政治面貌", 政治面貌.Text)
                    .AddWithValue("@民族", 民族.Text)
                    .AddWithValue("@健康状况", 健康状况.Text)
                    .AddWithValue("@籍贯", 籍贯.Text)
                    .AddWithValue("@学历", 学历.Text)
                    .AddWithValue("@毕业学校", 毕业学校.Text)
                    .AddWithValue("@专业", 专业.Text)
                    .AddWithValue("@毕业日期", If(FB = "", DBNull.Value, CObj(CDate(FB))))
                    .AddWithValue("@期待薪资", 期待薪资.Value)
                    .AddWithValue("@身份证号", 身份证号.Text)
                    .AddWithValue("@人才分类", 人才分类.Text)
                    .AddWithValue("@人才等级", 人才等级.Text)
                    .AddWithValue("@所获证书", 所获证书.Text)
                    .AddWithValue("@教育简历", 教育简历.Text)
                    .AddWithValue("@要求", 要求.Text)
                    .AddWithValue("@爱好", 爱好.Text)
                    .AddWithValue("@特长", 特长.Text)
                    .AddWithValue("@电子邮件", 电子邮件.Text)
                    .AddWithValue("@联系地址", 联系地址.Text)
                    .AddWithValue("@联系电话", 联系电话.Text)
                    .AddWithValue("@邮政编码", 邮政编码.Text)
                    .AddWithValue("@应聘岗位", 岗位.Text)
                    .AddWithValue("@招聘来源", 招聘来源.Text)
                    .AddWithValue("@备注", 备注.Text)
                End With
                ' Added last because it fills the WHERE ID=? placeholder at the end of the UPDATE.
                If ID <> "" Then Cmd.Parameters.AddWithValue("@ID", CInt(ID))
                Cmd.ExecuteNonQuery()
                ' Setting DialogResult closes a form shown with ShowDialog and tells the caller
                ' the save succeeded.
                Me.DialogResult = Windows.Forms.DialogResult.OK
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Also wired to 期待薪资.ValueChanged as well as to Enter events. sender.Handle is late-bound.
    ''' </summary>
    Private Sub MyEnter_enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 姓名.Enter, 人才编号.Enter, 身份证号.Enter, 期待薪资.ValueChanged, 联系地址.Enter, 电子邮件.Enter, 邮政编码.Enter, 联系电话.Enter, 爱好.Enter, 特长.Enter, 要求.Enter, 所获证书.Enter, 教育简历.Enter, 备注.Enter, 毕业学校.Enter, 专业.Enter
        Try
            FrmMdi.ChangeControlIme(sender.Handle)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        Try
            ' Keeps only the first row (the header), so each tab switch starts with an empty grid.
            C1FlexGrid1.Rows.Count = 1
            If TabControl1.SelectedIndex = 1 Then
                Cmd = New OleDbCommand("SELECT 招聘计划.计划名称,招聘面试.待聘岗位,招聘面试.初试日期,招聘面试.初试结果,招聘面试.初试意见,招聘面试.甄选日期,招聘面试.甄选意见 FROM 招聘面试 INNER JOIN 招聘计划 ON 招聘计划.计划编号=招聘面试.计划编号 WHERE 招聘面试.是否录用=FALSE AND 招聘面试.人才储备ID=?", FrmLogin.SystemCon)
                ' On a new record, ID is empty and CInt raises an error, which the Catch shows as
                ' a message.
                Cmd.Parameters.AddWithValue("@ID", CInt(ID))
                Myreader = Cmd.ExecuteReader()
                While Myreader.Read
                    C1FlexGrid1.Rows.Count += 1
                    C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1)("招聘计划") = Myreader("计划名称")
                    C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1)("应聘岗位") = Myreader("待聘岗位")
                    ' The 初试 date and opinion are shown only when the first round failed.
                    ' Otherwise the 甄选 columns are shown.
                    If Myreader("初试结果") = "不通过" Then
                        C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1)("面试日期") = Myreader("初试日期")
                        C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1)("面试意见") = Myreader("初试意见")
                    Else
                        C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1)("面试日期") = Myreader("甄选日期")
                        C1FlexGrid1.Rows(C1FlexGrid1.Rows.Count - 1)("面试意见") = Myreader("甄选意见")
                    End If
                End While
                Myreader.Close()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' Closes the reader here too, for the case where an exception skipped the Close above.
            If Myreader IsNot Nothing AndAlso Not Myreader.IsClosed Then Myreader.Close()
        End Try
    End Sub
End Class
