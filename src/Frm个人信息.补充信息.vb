' Fills the supplementary record grids on the personnel form with data belonging to the employee
' currently selected in the report form's grid. One routine takes a category string and picks one
' of nine branches. Each branch cuts its grid back to one row, runs a one-parameter OleDb query
' over the connection held by the login form, and copies every result row into a new grid row,
' column by column. The branches share the class's Cmd and Myreader fields, so each branch closes
' its reader before it returns. The report form's view and grid must already sit on a data row,
' because every query takes its ID from there.
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Command

Partial Public Class Frm个人信息
    Inherits C1.Win.C1Ribbon.C1RibbonForm

#Region "个人信息补充"
    ''' <summary>
    ''' F picks the category, and each case writes to its own grid, C1FlexGrid2 through
    ''' C1FlexGrid11. A string that matches no case leaves every grid untouched, since there is no
    ''' Case Else. Errors inside a branch are shown to the user rather than passed back to the
    ''' caller.
    ''' </summary>
    Private Sub AddFlex(ByVal F As String)
        Try
            Select Case F
                Case "个人经历"
                    ' Cutting the grid down to its first row clears whatever an earlier call
                    ' loaded. Without this, calling again for the same or another employee would
                    ' add rows after the old ones and show duplicates.
                    C1FlexGrid2.Rows.Count = 1
                    ' OleDb binds parameters by position, not by name, so the "?" name passed
                    ' below is only a label and matches the single placeholder in the WHERE
                    ' clause.
                    Cmd = New OleDb.OleDbCommand("SELECT 起始日期,结束日期,工作单位,部门,职务,备注 FROM 个人经历 WHERE 人事档案ID=?", FrmLogin.SystemCon)
                    ' The ID comes from the view row at the grid's selected row minus one, so grid
                    ' row 1 reads view index 0. The report grid's row numbering must therefore
                    ' stay one ahead of Dv1 and in the same order, or another employee's records
                    ' load.
                    Cmd.Parameters.AddWithValue("?", Frm人事报表.Dv1(Frm人事报表.C1FlexGrid1.Row - 1)("ID"))
                    Myreader = Cmd.ExecuteReader
                    While Myreader.Read
                        ' The grid grows by one row first, and then Rows.Count - 1 addresses that
                        ' new last row for each cell below. Each string key must match a column
                        ' name defined on the grid.
                        C1FlexGrid2.Rows.Count += 1
                        C1FlexGrid2.Rows(C1FlexGrid2.Rows.Count - 1)("起始日期") = Myreader("起始日期")
                        C1FlexGrid2.Rows(C1FlexGrid2.Rows.Count - 1)("结束日期") = Myreader("结束日期")
                        C1FlexGrid2.Rows(C1FlexGrid2.Rows.Count - 1)("工作单位") = Myreader("工作单位")
                        C1FlexGrid2.Rows(C1FlexGrid2.Rows.Count - 1)("部门") = Myreader("部门")
                        C1FlexGrid2.Rows(C1FlexGrid2.Rows.Count - 1)("职务") = Myreader("职务")
                        C1FlexGrid2.Rows(C1FlexGrid2.Rows.Count - 1)("备注") = Myreader("备注")
                    End While
                    ' Closing here, and not only in Finally, hands the reader back before the
                    ' method returns, so the next AddFlex call can run its command on the same
                    ' connection.
                    Myreader.Close()
                Case "社会关系"
                    ' The relations branch follows the same clear, query, append and close
                    ' pattern, and reads its columns from the 社会关系 table.
                    C1FlexGrid3.Rows.Count = 1
                    Cmd = New OleDb.OleDbCommand("SELECT 姓名,与本人关系,工作单位,部门,职务,联系电话,备注 FROM 社会关系 WHERE 人事档案ID=?", FrmLogin.SystemCon)
                    Cmd.Parameters.AddWithValue("?", Frm人事报表.Dv1(Frm人事报表.C1FlexGrid1.Row - 1)("ID"))
                    Myreader = Cmd.ExecuteReader
                    While Myreader.Read
                        C1FlexGrid3.Rows.Count += 1
                        C1FlexGrid3.Rows(C1FlexGrid3.Rows.Count - 1)("姓名") = Myreader("姓名")
                        C1FlexGrid3.Rows(C1FlexGrid3.Rows.Count - 1)("与本人关系") = Myreader("与本人关系")
                        C1FlexGrid3.Rows(C1FlexGrid3.Rows.Count - 1)("工作单位") = Myreader("工作单位")
                        C1FlexGrid3.Rows(C1FlexGrid3.Rows.Count - 1)("部门") = Myreader("部门")
                        C1FlexGrid3.Rows(C1FlexGrid3.Rows.Count - 1)("职务") = Myreader("职务")
                        C1FlexGrid3.Rows(C1FlexGrid3.Rows.Count - 1)("联系电话") = Myreader("联系电话")
                        C1FlexGrid3.Rows(C1FlexGrid3.Rows.Count - 1)("备注") = Myreader("备注")
                    End While
                    Myreader.Close()
                Case "证照列表"
                    C1FlexGrid4.Rows.Count = 1
                    ' 图片路径 is copied into the grid as stored, and nothing in this branch opens or
                    ' checks the file it names.
                    Cmd = New OleDb.OleDbCommand("SELECT 证照类型,证照名称,证照编号,取得日期,失效日期,发证机构,图片路径 FROM 证照管理 WHERE 人事档案ID=?", FrmLogin.SystemCon)
                    Cmd.Parameters.AddWithValue("?", Frm人事报表.Dv1(Frm人事报表.C1FlexGrid1.Row - 1)("ID"))
                    Myreader = Cmd.ExecuteReader
                    While Myreader.Read
                        C1FlexGrid4.Rows.Count += 1
                        C1FlexGrid4.Rows(C1FlexGrid4.Rows.Count - 1)("证照类型") = Myreader("证照类型")
                        C1FlexGrid4.Rows(C1FlexGrid4.Rows.Count - 1)("证照名称") = Myreader("证照名称")
                        C1FlexGrid4.Rows(C1FlexGrid4.Rows.Count - 1)("证照编号") = Myreader("证照编号")
                        C1FlexGrid4.Rows(C1FlexGrid4.Rows.Count - 1)("取得日期") = Myreader("取得日期")
                        C1FlexGrid4.Rows(C1FlexGrid4.Rows.Count - 1)("失效日期") = Myreader("失效日期")
                        C1FlexGrid4.Rows(C1FlexGrid4.Rows.Count - 1)("发证机构") = Myreader("发证机构")
                        C1FlexGrid4.Rows(C1FlexGrid4.Rows.Count - 1)("图片路径") = Myreader("图片路径")
                    End While
                    Myreader.Close()
                Case "培训记录"
                    C1FlexGrid5.Rows.Count = 1
                    ' The SELECT order differs from the order of the assignments below, but cells
                    ' are matched by column name, so the order of the query does not matter.
                    Cmd = New OleDb.OleDbCommand("SELECT 成绩,培训结果,培训费用,备注,培训名称,培训内容,培训对象,开始时间,结束时间,培训单位,培训讲师,培训地点 FROM 培训管理 WHERE 人事档案ID=?", FrmLogin.SystemCon)
                    Cmd.Parameters.AddWithValue("?", Frm人事报表.Dv1(Frm人事报表.C1FlexGrid1.Row - 1)("ID"))
                    Myreader = Cmd.ExecuteReader
                    While Myreader.Read
                        C1FlexGrid5.Rows.Count += 1
                        C1FlexGrid5.Rows(C1FlexGrid5.Rows.Count - 1)("成绩") = Myreader("成绩")
                        C1FlexGrid5.Rows(C1FlexGrid5.Rows.Count - 1)("培训结果") = Myreader("培训结果")
                        C1FlexGrid5.Rows(C1FlexGrid5.Rows.Count - 1)("培训费用") = Myreader("培训费用")
                        C1FlexGrid5.Rows(C1FlexGrid5.Rows.Count - 1)("备注") = Myreader("备注")
                        C1FlexGrid5.Rows(C1FlexGrid5.Rows.Count - 1)("培训名称") = Myreader("培训名称")
                        C1FlexGrid5.Rows(C1FlexGrid5.Rows.Count - 1)("培训内容") = Myreader("培训内容")
                        C1FlexGrid5.Rows(C1FlexGrid5.Rows.Count - 1)("培训对象") = Myreader("培训对象")
                        C1FlexGrid5.Rows(C1FlexGrid5.Rows.Count - 1)("开始时间") = Myreader("开始时间")
                        C1FlexGrid5.Rows(C1FlexGrid5.Rows.Count - 1)("结束时间") = Myreader("结束时间")
                        C1FlexGrid5.Rows(C1FlexGrid5.Rows.Count - 1)("培训单位") = Myreader("培训单位")
                        C1FlexGrid5.Rows(C1FlexGrid5.Rows.Count - 1)("培训讲师") = Myreader("培训讲师")
                        C1FlexGrid5.Rows(C1FlexGrid5.Rows.Count - 1)("培训地点") = Myreader("培训地点")
                    End While
                    Myreader.Close()
                Case "变动记录"
                    C1FlexGrid6.Rows.Count = 1
                    ' The inner join to 人事档案 keeps only change rows whose employee record exists.
                    ' The left join to the alias 人事档案_1 looks up the handler's name through 经办人ID,
                    ' and a row whose handler has no match is still returned with a null 经办人.
                    Cmd = New OleDb.OleDbCommand("SELECT 人员变动.变动日期,人员变动.变动前部门,人员变动.变动后部门,人员变动.变动前岗位,人员变动.变动后岗位,人员变动.变动前工资等级,人员变动.变动后工资等级,人员变动.变动说明,人事档案_1.职员姓名 AS 经办人 FROM 人事档案 INNER JOIN (人员变动 LEFT JOIN 人事档案 AS 人事档案_1 ON 人员变动.经办人ID=人事档案_1.ID) ON 人事档案.ID=人员变动.人事档案ID WHERE 人员变动.人事档案ID=?", FrmLogin.SystemCon)
                    Cmd.Parameters.AddWithValue("?", Frm人事报表.Dv1(Frm人事报表.C1FlexGrid1.Row - 1)("ID"))
                    Myreader = Cmd.ExecuteReader
                    While Myreader.Read
                        C1FlexGrid6.Rows.Count += 1
                        C1FlexGrid6.Rows(C1FlexGrid6.Rows.Count - 1)("变动日期") = Myreader("变动日期")
                        C1FlexGrid6.Rows(C1FlexGrid6.Rows.Count - 1)("变动前部门") = Myreader("变动前部门")
                        C1FlexGrid6.Rows(C1FlexGrid6.Rows.Count - 1)("变动后部门") = Myreader("变动后部门")
                        C1FlexGrid6.Rows(C1FlexGrid6.Rows.Count - 1)("变动前岗位") = Myreader("变动前岗位")
                        C1FlexGrid6.Rows(C1FlexGrid6.Rows.Count - 1)("变动后岗位") = Myreader("变动后岗位")
                        C1FlexGrid6.Rows(C1FlexGrid6.Rows.Count - 1)("变动前工资等级") = Myreader("变动前工资等级")
                        C1FlexGrid6.Rows(C1FlexGrid6.Rows.Count - 1)("变动后工资等级") = Myreader("变动后工资等级")
                        C1FlexGrid6.Rows(C1FlexGrid6.Rows.Count - 1)("变动说明") = Myreader("变动说明")
                        C1FlexGrid6.Rows(C1FlexGrid6.Rows.Count - 1)("经办人") = Myreader("经办人")
                        ' Appending "" turns a null cell into an empty string, so the comparison
                        ' works when either side is missing. When before and after are equal, or
                        ' after is empty, both department cells are blanked so only real changes
                        ' show. For example, 销售 to 销售 becomes blank and blank, 销售 to null becomes
                        ' blank and blank, and null to 财务 is kept as it is. Or does not
                        ' short-circuit, but both sides are plain comparisons, so evaluating both
                        ' causes no harm.
                        If C1FlexGrid6.Rows(C1FlexGrid6.Rows.Count - 1)("变动前部门") & "" = C1FlexGrid6.Rows(C1FlexGrid6.Rows.Count - 1)("变动后部门") & "" Or C1FlexGrid6.Rows(C1FlexGrid6.Rows.Count - 1)("变动后部门") & "" = "" Then
                            C1FlexGrid6.Rows(C1FlexGrid6.Rows.Count - 1)("变动前部门") = ""
                            C1FlexGrid6.Rows(C1FlexGrid6.Rows.Count - 1)("变动后部门") = ""
                        End If
                        ' The same rule applies to posts: an unchanged or empty after value blanks
                        ' both post cells.
                        If C1FlexGrid6.Rows(C1FlexGrid6.Rows.Count - 1)("变动前岗位") & "" = C1FlexGrid6.Rows(C1FlexGrid6.Rows.Count - 1)("变动后岗位") & "" Or C1FlexGrid6.Rows(C1FlexGrid6.Rows.Count - 1)("变动后岗位") & "" = "" Then
                            C1FlexGrid6.Rows(C1FlexGrid6.Rows.Count - 1)("变动前岗位") = ""
                            C1FlexGrid6.Rows(C1FlexGrid6.Rows.Count - 1)("变动后岗位") = ""
                        End If
                        ' The same rule applies to wage grades. The three checks are independent,
                        ' so one row can keep its department change while its post and grade cells
                        ' are cleared.
                        If C1FlexGrid6.Rows(C1FlexGrid6.Rows.Count - 1)("变动前工资等级") & "" = C1FlexGrid6.Rows(C1FlexGrid6.Rows.Count - 1)("变动后工资等级") & "" Or C1FlexGrid6.Rows(C1FlexGrid6.Rows.Count - 1)("变动后工资等级") & "" = "" Then
                            C1FlexGrid6.Rows(C1FlexGrid6.Rows.Count - 1)("变动前工资等级") = ""
                            C1FlexGrid6.Rows(C1FlexGrid6.Rows.Count - 1)("变动后工资等级") = ""
                        End If
                    End While
                    Myreader.Close()
                Case "职称评定"
                    C1FlexGrid7.Rows.Count = 1
                    ' The title branch copies the foreign-language and computer qualification
                    ' columns along with their dates, without changing them.
                    Cmd = New OleDb.OleDbCommand("SELECT 取得日期,取得方式,职称,聘用岗位,聘用部门,职称外语,职称外语取得日期,职称电脑,职称电脑取得日期,聘用起始日期,聘用终止日期 FROM 职称评定 WHERE 人事档案ID=?", FrmLogin.SystemCon)
                    Cmd.Parameters.AddWithValue("?", Frm人事报表.Dv1(Frm人事报表.C1FlexGrid1.Row - 1)("ID"))
                    Myreader = Cmd.ExecuteReader
                    While Myreader.Read
                        C1FlexGrid7.Rows.Count += 1
                        C1FlexGrid7.Rows(C1FlexGrid7.Rows.Count - 1)("取得日期") = Myreader("取得日期")
                        C1FlexGrid7.Rows(C1FlexGrid7.Rows.Count - 1)("取得方式") = Myreader("取得方式")
                        C1FlexGrid7.Rows(C1FlexGrid7.Rows.Count - 1)("职称") = Myreader("职称")
                        C1FlexGrid7.Rows(C1FlexGrid7.Rows.Count - 1)("聘用岗位") = Myreader("聘用岗位")
                        C1FlexGrid7.Rows(C1FlexGrid7.Rows.Count - 1)("聘用部门") = Myreader("聘用部门")
                        C1FlexGrid7.Rows(C1FlexGrid7.Rows.Count - 1)("职称外语") = Myreader("职称外语")
                        C1FlexGrid7.Rows(C1FlexGrid7.Rows.Count - 1)("职称外语取得日期") = Myreader("职称外语取得日期")
                        C1FlexGrid7.Rows(C1FlexGrid7.Rows.Count - 1)("职称电脑") = Myreader("职称电脑")
                        C1FlexGrid7.Rows(C1FlexGrid7.Rows.Count - 1)("职称电脑取得日期") = Myreader("职称电脑取得日期")
                        C1FlexGrid7.Rows(C1FlexGrid7.Rows.Count - 1)("聘用起始日期") = Myreader("聘用起始日期")
                        C1FlexGrid7.Rows(C1FlexGrid7.Rows.Count - 1)("聘用终止日期") = Myreader("聘用终止日期")
                    End While
                    Myreader.Close()
                Case "奖惩情况"
                    C1FlexGrid8.Rows.Count = 1
                    ' As in the change query, the left-joined alias supplies the approver's name
                    ' and department, so 批准人 and 批准部门 are null when 批准人ID matches no record. The
                    ' inner join drops any reward or penalty row whose employee record is missing.
                    Cmd = New OleDb.OleDbCommand("SELECT 人员奖惩.奖惩类型,人员奖惩.奖惩内容,人员奖惩.奖惩级别,人员奖惩.奖惩原因,人员奖惩.奖惩日期,人员奖惩.奖励金额,人员奖惩.罚款金额,人员奖惩.撤消日期,人员奖惩.撤消原因,人员奖惩.状态,人事档案_1.职员姓名 AS 批准人,人事档案_1.部门 AS 批准部门 FROM 人事档案 INNER JOIN (人员奖惩 LEFT JOIN 人事档案 AS 人事档案_1 ON 人员奖惩.批准人ID=人事档案_1.ID) ON 人事档案.ID=人员奖惩.人事档案ID WHERE 人事档案ID=?", FrmLogin.SystemCon)
                    Cmd.Parameters.AddWithValue("?", Frm人事报表.Dv1(Frm人事报表.C1FlexGrid1.Row - 1)("ID"))
                    Myreader = Cmd.ExecuteReader
                    While Myreader.Read
                        C1FlexGrid8.Rows.Count += 1
                        C1FlexGrid8.Rows(C1FlexGrid8.Rows.Count - 1)("奖惩类型") = Myreader("奖惩类型")
                        C1FlexGrid8.Rows(C1FlexGrid8.Rows.Count - 1)("奖惩内容") = Myreader("奖惩内容")
                        C1FlexGrid8.Rows(C1FlexGrid8.Rows.Count - 1)("奖惩级别") = Myreader("奖惩级别")
                        C1FlexGrid8.Rows(C1FlexGrid8.Rows.Count - 1)("奖惩原因") = Myreader("奖惩原因")
                        C1FlexGrid8.Rows(C1FlexGrid8.Rows.Count - 1)("奖惩日期") = Myreader("奖惩日期")
                        C1FlexGrid8.Rows(C1FlexGrid8.Rows.Count - 1)("奖励金额") = Myreader("奖励金额")
                        ' 奖励金额 and 罚款金额 are copied as separate cells, and no net amount is
                        ' calculated here.
                        C1FlexGrid8.Rows(C1FlexGrid8.Rows.Count - 1)("罚款金额") = Myreader("罚款金额")
                        C1FlexGrid8.Rows(C1FlexGrid8.Rows.Count - 1)("撤消日期") = Myreader("撤消日期")
                        C1FlexGrid8.Rows(C1FlexGrid8.Rows.Count - 1)("撤消原因") = Myreader("撤消原因")
                        C1FlexGrid8.Rows(C1FlexGrid8.Rows.Count - 1)("状态") = Myreader("状态")
                        C1FlexGrid8.Rows(C1FlexGrid8.Rows.Count - 1)("批准人") = Myreader("批准人")
                        C1FlexGrid8.Rows(C1FlexGrid8.Rows.Count - 1)("批准部门") = Myreader("批准部门")
                    End While
                    Myreader.Close()
                Case "合同状态"
                    C1FlexGrid9.Rows.Count = 1
                    ' The contract branch copies 合同状态 exactly as stored, and nothing here works it
                    ' out from the signing or end dates.
                    Cmd = New OleDb.OleDbCommand("SELECT 合同编号,合同类型,签订日期,生效日期,终止日期,合同状态,备注 FROM 合同管理 WHERE 人事档案ID=?", FrmLogin.SystemCon)
                    Cmd.Parameters.AddWithValue("?", Frm人事报表.Dv1(Frm人事报表.C1FlexGrid1.Row - 1)("ID"))
                    Myreader = Cmd.ExecuteReader
                    While Myreader.Read
                        C1FlexGrid9.Rows.Count += 1
                        C1FlexGrid9.Rows(C1FlexGrid9.Rows.Count - 1)("合同编号") = Myreader("合同编号")
                        C1FlexGrid9.Rows(C1FlexGrid9.Rows.Count - 1)("合同类型") = Myreader("合同类型")
                        C1FlexGrid9.Rows(C1FlexGrid9.Rows.Count - 1)("签订日期") = Myreader("签订日期")
                        C1FlexGrid9.Rows(C1FlexGrid9.Rows.Count - 1)("生效日期") = Myreader("生效日期")
                        C1FlexGrid9.Rows(C1FlexGrid9.Rows.Count - 1)("终止日期") = Myreader("终止日期")
                        C1FlexGrid9.Rows(C1FlexGrid9.Rows.Count - 1)("合同状态") = Myreader("合同状态")
                        C1FlexGrid9.Rows(C1FlexGrid9.Rows.Count - 1)("备注") = Myreader("备注")
                    End While
                    Myreader.Close()
                Case "考评情况"
                    C1FlexGrid10.Rows.Count = 1
                    ' The evaluator's name and department come from the left-joined alias, and
                    ' they are null when 考评人ID matches no employee.
                    Cmd = New OleDb.OleDbCommand("SELECT 考评管理.考评状态,考评管理.考评项目,考评管理.考评内容,考评管理.考评结果,考评管理.考评等级,考评管理.考评分数,考评管理.考评日期,考评管理.备注,人事档案_1.职员姓名 AS 考评人,人事档案_1.部门 AS 考评部门 FROM 人事档案 INNER JOIN (考评管理 LEFT JOIN 人事档案 AS 人事档案_1 ON 考评管理.考评人ID=人事档案_1.ID) ON 人事档案.ID=考评管理.人事档案ID WHERE 人事档案ID=?", FrmLogin.SystemCon)
                    Cmd.Parameters.AddWithValue("?", Frm人事报表.Dv1(Frm人事报表.C1FlexGrid1.Row - 1)("ID"))
                    Myreader = Cmd.ExecuteReader
                    While Myreader.Read
                        C1FlexGrid10.Rows.Count += 1
                        C1FlexGrid10.Rows(C1FlexGrid10.Rows.Count - 1)("考评状态") = Myreader("考评状态")
                        C1FlexGrid10.Rows(C1FlexGrid10.Rows.Count - 1)("考评项目") = Myreader("考评项目")
                        C1FlexGrid10.Rows(C1FlexGrid10.Rows.Count - 1)("考评内容") = Myreader("考评内容")
                        C1FlexGrid10.Rows(C1FlexGrid10.Rows.Count - 1)("考评结果") = Myreader("考评结果")
                        C1FlexGrid10.Rows(C1FlexGrid10.Rows.Count - 1)("考评等级") = Myreader("考评等级")
                        C1FlexGrid10.Rows(C1FlexGrid10.Rows.Count - 1)("考评分数") = Myreader("考评分数")
                        C1FlexGrid10.Rows(C1FlexGrid10.Rows.Count - 1)("考评日期") = Myreader("考评日期")
                        C1FlexGrid10.Rows(C1FlexGrid10.Rows.Count - 1)("备注") = Myreader("备注")
                        C1FlexGrid10.Rows(C1FlexGrid10.Rows.Count - 1)("考评人") = Myreader("考评人")
                        C1FlexGrid10.Rows(C1FlexGrid10.Rows.Count - 1)("考评部门") = Myreader("考评部门")
                    End While
                    Myreader.Close()
                Case "物品领用"
                    C1FlexGrid11.Rows.Count = 1
                    ' 总价 is read from the table as stored, and nothing here recomputes it from 数量
                    ' times 单价.
                    Cmd = New OleDb.OleDbCommand("SELECT 物品名称,领用日期,归还日期,数量,单价,总价,备注 FROM 物品管理 WHERE 人事档案ID=?", FrmLogin.SystemCon)
                    Cmd.Parameters.AddWithValue("?", Frm人事报表.Dv1(Frm人事报表.C1FlexGrid1.Row - 1)("ID"))
                    Myreader = Cmd.ExecuteReader
                    While Myreader.Read
                        C1FlexGrid11.Rows.Count += 1
                        C1FlexGrid11.Rows(C1FlexGrid11.Rows.Count - 1)("物品名称") = Myreader("物品名称")
                        C1FlexGrid11.Rows(C1FlexGrid11.Rows.Count - 1)("领用日期") = Myreader("领用日期")
                        C1FlexGrid11.Rows(C1FlexGrid11.Rows.Count - 1)("归还日期") = Myreader("归还日期")
                        C1FlexGrid11.Rows(C1FlexGrid11.Rows.Count - 1)("数量") = Myreader("数量")
                        C1FlexGrid11.Rows(C1FlexGrid11.Rows.Count - 1)("单价") = Myreader("单价")
                        C1FlexGrid11.Rows(C1FlexGrid11.Rows.Count - 1)("总价") = Myreader("总价")
                        C1FlexGrid11.Rows(C1FlexGrid11.Rows.Count - 1)("备注") = Myreader("备注")
                    End While
                    Myreader.Close()
            End Select

        Catch ex As Exception
            ' Only the exception message is shown. Rows already appended before the failure stay
            ' in the grid, so a partly filled grid can remain.
            MsgBox(ex.Message)
        Finally
            ' If an exception is thrown inside a read loop, the branch's own Close is skipped and
            ' the reader stays open. This check closes it. The Nothing test covers a failure that
            ' happens before any reader exists, and the IsClosed test skips a reader the branch
            ' already closed.
            If Myreader IsNot Nothing AndAlso Not Myreader.IsClosed Then Myreader.Close()
        End Try

    End Sub

#End Region

End Class
