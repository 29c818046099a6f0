' Fills the salary report grid for whichever report the form's caption names. It applies a sort
' saved for that caption, copies the sorted view Dv1 into DvTable, binds DvTable to C1FlexGrid1,
' and appends total, subtotal or average rows built from the grid's Aggregate sums. Grid row 0 is
' the header, so DvTable row k shows as grid row k+1, and the code moves between the two
' numberings when it inserts rows and sums ranges. Later passes find the summary rows by their
' back colour. FieldSet runs last, except for the transposed 工资统计表 layout, which returns early.
Option Strict Off
Option Explicit On
Imports System.Data.OleDb

Partial Public Class Frm工资报表
	Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Chooses the layout from Me.Text. Any exception is shown in a message box, and FieldSet is
    ''' then skipped.
    ''' </summary>
    Private Sub SetDataSource()
        ' The counters are Int16, so any row or column index above 32767 overflows into the Catch.
        Dim i1, i2, i3 As Int16
        Dim MyRow As DataRow
        Dim 合计列 As Double
        Try
            ' The saved sort is looked up by the form's caption. When no row is found, Dv1 keeps
            ' its current sort.
            cmd = New OleDb.OleDbCommand("SELECT 排序结果 FROM 排序 WHERE 所属窗体=?", FrmLogin.SystemCon)
            cmd.Parameters.AddWithValue("所属窗体", Me.Text)
            If Not IsNothing(cmd.ExecuteScalar) Then
                Dv1.Sort = cmd.ExecuteScalar
            End If
            Select Case Me.Text
                Case "工资条", "银行代发表"
                    DvTable = Dv1.ToTable()
                    C1FlexGrid1.DataSource = DvTable
                Case "工资发放表"
                    ' Putting 部门 first groups the rows by department, which the subtotal pass
                    ' below relies on. It is only added when a sort is already set.
                    If 按部门汇总.Checked And Dv1.Sort <> "" Then
                        Dv1.Sort = "部门 DESC," & Dv1.Sort
                    End If
                    DvTable = Dv1.ToTable()
                    C1FlexGrid1.DataSource = DvTable
                    ' The grand-total row is added to DvTable, so it appears as the last grid row.
                    ' The totals row is light yellow in every report below.
                    MyRow = DvTable.NewRow
                    MyRow("部门") = "合  计"
                    DvTable.Rows.Add(MyRow)
                    Me.C1FlexGrid1.Rows(Me.C1FlexGrid1.Rows.Count - 1).StyleNew.BackColor = Color.FromArgb(255, 255, 218)
                    ' Only Double columns are summed. The range runs from grid row 1 to the new
                    ' empty total row. A sum of zero leaves the cell blank.
                    For i1 = 0 To Me.C1FlexGrid1.Cols.Count - 1
                        If DvTable.Columns(C1FlexGrid1.Cols(i1).Name).DataType.ToString = "System.Double" Then
                            合计列 = Me.C1FlexGrid1.Aggregate(C1.Win.C1FlexGrid.AggregateEnum.Sum, C1FlexGrid1.GetCellRange(1, i1, C1FlexGrid1.Rows.Count - 1, i1), C1.Win.C1FlexGrid.AggregateFlags.None)
                            If 合计列 <> 0 Then
                                C1FlexGrid1.Rows(Me.C1FlexGrid1.Rows.Count - 1)(C1FlexGrid1.Cols(i1).Name) = 合计列
                            End If
                        End If
                    Next
                    If 按部门汇总.Checked Then
                        ' Walking upward keeps the indexes of the rows not yet visited unchanged
                        ' while rows are inserted. The 合计 row differs from the last department, so
                        ' the final group also gets a subtotal.
                        For i1 = C1FlexGrid1.Rows.Count - 1 To 2 Step -1
                            If Me.C1FlexGrid1.Rows(i1)("部门") <> Me.C1FlexGrid1.Rows(i1 - 1)("部门") Then
                                MyRow = DvTable.NewRow
                                MyRow("部门") = "小  计"
                                ' DvTable index i1-1 is grid row i1, so the subtotal lands between
                                ' the two departments. For example, grid rows A,A,B,合计 become
                                ' A,A,小计,B,小计,合计.
                                DvTable.Rows.InsertAt(MyRow, i1 - 1)
                                ' The AliceBlue colour is what the next pass uses to recognise
                                ' subtotal rows.
                                Me.C1FlexGrid1.Rows(i1).StyleNew.BackColor = Color.AliceBlue
                            End If
                        Next
                        ' i3 holds the first grid row of the current department group.
                        i3 = 1
                        ' The upper bound stops before the grand-total row. The last subtotal,
                        ' just above it, is still reached.
                        For i1 = 1 To Me.C1FlexGrid1.Rows.Count - 2
                            If Me.C1FlexGrid1.Rows(i1).StyleNew.BackColor = Color.AliceBlue Then
                                For i2 = 0 To Me.C1FlexGrid1.Cols.Count - 1
                                    If DvTable.Columns(C1FlexGrid1.Cols(i2).Name).DataType.ToString = "System.Double" Then
                                        合计列 = Me.C1FlexGrid1.Aggregate(C1.Win.C1FlexGrid.AggregateEnum.Sum, C1FlexGrid1.GetCellRange(i3, i2, i1, i2), C1.Win.C1FlexGrid.AggregateFlags.None)
                                        If 合计列 <> 0 Then
                                            C1FlexGrid1.Rows(i1)(C1FlexGrid1.Cols(i2).Name) = 合计列
                                        End If
                                    End If
                                Next
                                ' The next group starts on the row right after this subtotal.
                                i3 = i1 + 1
                            End If
                        Next
                    End If
                Case "工资汇总表"
                    DvTable = Dv1.ToTable()
                    C1FlexGrid1.DataSource = DvTable
                    MyRow = DvTable.NewRow
                    MyRow("汇总关键字") = "合  计"
                    DvTable.Rows.Add(MyRow)
                    Me.C1FlexGrid1.Rows(Me.C1FlexGrid1.Rows.Count - 1).StyleNew.BackColor = Color.FromArgb(255, 255, 218)
                    ' The key column's caption is taken from the text of the 汇总关键字 control.
                    Me.C1FlexGrid1.Cols("汇总关键字").Caption = 汇总关键字.Text
                    For i1 = 0 To Me.C1FlexGrid1.Cols.Count - 1
                        ' Here the column types are read from MyTable, not DvTable. Int32 columns
                        ' are summed too, and zero totals are still written.
                        If MyTable.Columns(C1FlexGrid1.Cols(i1).Name).DataType.ToString = "System.Double" Or MyTable.Columns(C1FlexGrid1.Cols(i1).Name).DataType.ToString = "System.Int32" Then
                            合计列 = Me.C1FlexGrid1.Aggregate(C1.Win.C1FlexGrid.AggregateEnum.Sum, C1FlexGrid1.GetCellRange(1, i1, C1FlexGrid1.Rows.Count - 1, i1), C1.Win.C1FlexGrid.AggregateFlags.None)
                            Me.C1FlexGrid1.Rows(Me.C1FlexGrid1.Rows.Count - 1)(C1FlexGrid1.Cols(i1).Name) = 合计列
                        End If
                    Next
                Case "工资统计表"
                    DvTable = Dv1.ToTable()
                    ' If neither 月份 nor 项目 is checked, nothing is bound and only FieldSet runs.
                    Select Case True
                        Case 月份.Checked
                            C1FlexGrid1.DataSource = DvTable
                            MyRow = DvTable.NewRow
                            MyRow("月份") = "合  计"
                            DvTable.Rows.Add(MyRow)
                            Me.C1FlexGrid1.Rows(Me.C1FlexGrid1.Rows.Count - 1).StyleNew.BackColor = Color.FromArgb(255, 255, 218)
                            For i1 = 0 To Me.C1FlexGrid1.Cols.Count - 1
                                If MyTable.Columns(C1FlexGrid1.Cols(i1).Name).DataType.ToString = "System.Double" Or MyTable.Columns(C1FlexGrid1.Cols(i1).Name).DataType.ToString = "System.Int32" Then
                                    合计列 = Me.C1FlexGrid1.Aggregate(C1.Win.C1FlexGrid.AggregateEnum.Sum, C1FlexGrid1.GetCellRange(1, i1, C1FlexGrid1.Rows.Count - 1, i1), C1.Win.C1FlexGrid.AggregateFlags.None)
                                    Me.C1FlexGrid1.Rows(Me.C1FlexGrid1.Rows.Count - 1)(C1FlexGrid1.Cols(i1).Name) = 合计列
                                End If
                            Next
                        Case 项目.Checked
                            ' The grid is unbound and reset to the header row alone, with no
                            ' columns, so that it can be rebuilt transposed: months become columns
                            ' and items become rows.
                            C1FlexGrid1.DataSource = Nothing
                            Me.C1FlexGrid1.Rows.Count = 1
                            Me.C1FlexGrid1.Cols.Count = 0
                            With Me.C1FlexGrid1.Cols.Add
                                .Name = "项目"
                                .Caption = "项目"
                                .TextAlignFixed = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                            End With
                            ' Each month becomes one column, named from MyTable's 月份 value in row
                            ' order.
                            For i1 = 0 To DvTable.Rows.Count - 1
                                With Me.C1FlexGrid1.Cols.Add
                                    .Name = MyTable.Rows(i1)("月份")
                                    .Caption = MyTable.Rows(i1)("月份")
                                    .DataType = GetType(Double)
                                    .Format = "N2"
                                    .TextAlignFixed = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                                End With
                            Next
                            With Me.C1FlexGrid1.Cols.Add
                                .Name = "合  计"
                                .Caption = "合  计"
                                .DataType = GetType(Double)
                                .Format = "N2"
                                .TextAlignFixed = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                                .StyleNew.BackColor = Color.FromArgb(255, 255, 218)
                            End With
                            ' The first column is skipped. Each other column of MyTable becomes
                            ' one grid row, holding that column's value for every month.
                            For i1 = 1 To DvTable.Columns.Count - 1
                                Me.C1FlexGrid1.Rows.Count += 1
                                Me.C1FlexGrid1.Rows(Me.C1FlexGrid1.Rows.Count - 1)("项目") = MyTable.Columns(i1).ColumnName
                                ' The row's 合计 sums columns 1 to Cols.Count-2, which is every
                                ' month column but not 项目 or 合计 itself. With 3 months that is
                                ' columns 1 to 3.
                                For i2 = 0 To MyTable.Rows.Count - 1
                                    Me.C1FlexGrid1.Rows(Me.C1FlexGrid1.Rows.Count - 1)(MyTable.Rows(i2)("月份").ToString) = MyTable.Rows(i2)(MyTable.Columns(i1).ColumnName)
                                Next
                                合计列 = Me.C1FlexGrid1.Aggregate(C1.Win.C1FlexGrid.AggregateEnum.Sum, Me.C1FlexGrid1.GetCellRange(Me.C1FlexGrid1.Rows.Count - 1, 1, Me.C1FlexGrid1.Rows.Count - 1, Me.C1FlexGrid1.Cols.Count - 2), C1.Win.C1FlexGrid.AggregateFlags.None)
                                If 合计列 <> 0 Then
                                    Me.C1FlexGrid1.Rows(Me.C1FlexGrid1.Rows.Count - 1)("合  计") = 合计列
                                End If
                            Next
                            ' Exit Sub skips FieldSet, because the transposed columns do not match
                            ' the bound table's fields.
                            Me.C1FlexGrid1.Cols.DefaultSize = 100
                            Exit Sub
                    End Select
                Case "工资配款表"
                    DvTable = Dv1.ToTable()
                    C1FlexGrid1.DataSource = DvTable
                    MyRow = DvTable.NewRow
                    MyRow("部门") = "合  计"
                    DvTable.Rows.Add(MyRow)
                    Me.C1FlexGrid1.Rows(Me.C1FlexGrid1.Rows.Count - 1).StyleNew.BackColor = Color.FromArgb(255, 255, 218)
                    For i1 = 0 To Me.C1FlexGrid1.Cols.Count - 1
                        If MyTable.Columns(C1FlexGrid1.Cols(i1).Name).DataType.ToString = "System.Double" Or MyTable.Columns(C1FlexGrid1.Cols(i1).Name).DataType.ToString = "System.Int32" Then
                            合计列 = Me.C1FlexGrid1.Aggregate(C1.Win.C1FlexGrid.AggregateEnum.Sum, C1FlexGrid1.GetCellRange(1, i1, C1FlexGrid1.Rows.Count - 1, i1), C1.Win.C1FlexGrid.AggregateFlags.None)
                            Me.C1FlexGrid1.Rows(Me.C1FlexGrid1.Rows.Count - 1)(C1FlexGrid1.Cols(i1).Name) = 合计列
                        End If
                    Next
                Case "职员台账"
                    ' The header message and the filter use the row at RowSel in Dv1.
                    If Dv1.Count > 0 Then
                        FrmMdi.Msg.Text = "职员代码：" + Dv1.Item(RowSel)("职员代码") + "        职员姓名：" + Dv1.Item(RowSel)("职员姓名") + "        部门：" + Dv1.Item(RowSel)("部门")
                        Dim dv As New DataView
                        dv.Table = Dv1.ToTable()
                        ' Single quotes are doubled so that the code stays a valid RowFilter
                        ' string literal.
                        dv.RowFilter = "职员代码='" + Dv1.Item(RowSel)("职员代码").ToString.Replace("'", "''") + "'"
                        DvTable = dv.ToTable()
                        C1FlexGrid1.DataSource = DvTable
                        MyRow = DvTable.NewRow
                        MyRow("月份") = "合    计"
                        DvTable.Rows.Add(MyRow)
                        MyRow = DvTable.NewRow
                        MyRow("月份") = "平均工资"
                        DvTable.Rows.Add(MyRow)
                        ' After the two extra rows, DvTable.Rows.Count-2 equals the employee's row
                        ' count n, so grid rows 1 to n hold the data.
                        For i1 = 0 To Me.C1FlexGrid1.Cols.Count - 1
                            If DvTable.Columns(C1FlexGrid1.Cols(i1).Name).DataType.ToString = "System.Double" Then
                                合计列 = Me.C1FlexGrid1.Aggregate(C1.Win.C1FlexGrid.AggregateEnum.Sum, C1FlexGrid1.GetCellRange(1, i1, DvTable.Rows.Count - 2, i1), C1.Win.C1FlexGrid.AggregateFlags.None)
                                If 合计列 <> 0 Then
                                    DvTable.Rows(DvTable.Rows.Count - 2)(C1FlexGrid1.Cols(i1).Name) = 合计列
                                    ' The average divides by n. For example, 12 months totalling
                                    ' 60000 give 5000.
                                    DvTable.Rows(DvTable.Rows.Count - 1)(C1FlexGrid1.Cols(i1).Name) = 合计列 / (DvTable.Rows.Count - 2)
                                End If
                            End If
                        Next
                        ' The 合计 row is grid row n+1 and 平均工资 is grid row n+2.
                        Me.C1FlexGrid1.Rows(DvTable.Rows.Count - 1).StyleNew.BackColor = Color.FromArgb(255, 255, 218)
                        Me.C1FlexGrid1.Rows(DvTable.Rows.Count).StyleNew.BackColor = Color.AliceBlue
                    Else
                        ' With no rows, an empty copy is still bound, so the columns show.
                        C1FlexGrid1.DataSource = Dv1.ToTable()
                    End If
                Case "职员台账汇总表"
                    DvTable = Dv1.ToTable()
                    C1FlexGrid1.DataSource = DvTable
                    MyRow = DvTable.NewRow
                    ' A sentinel row with an empty code makes the last employee differ from the
                    ' row after it, so that employee's group also gets summary rows.
                    MyRow("职员代码") = ""
                    DvTable.Rows.Add(MyRow)
                    ' For each group, inserting 平均工资 and then 合计 at the same index puts 合计 first.
                    ' Both are coloured as they land on grid row i1, and 合计 ends up yellow.
                    For i1 = Me.C1FlexGrid1.Rows.Count - 1 To 2 Step -1
                        If Me.C1FlexGrid1.Rows(i1)("职员代码") <> Me.C1FlexGrid1.Rows(i1 - 1)("职员代码") Then
                            MyRow = DvTable.NewRow
                            MyRow("月份") = "平均工资"
                            DvTable.Rows.InsertAt(MyRow, i1 - 1)
                            Me.C1FlexGrid1.Rows(i1).StyleNew.BackColor = Color.AliceBlue
                            MyRow = DvTable.NewRow
                            MyRow("月份") = "合    计"
                            DvTable.Rows.InsertAt(MyRow, i1 - 1)
                            Me.C1FlexGrid1.Rows(i1).StyleNew.BackColor = Color.FromArgb(255, 255, 218)
                        End If
                    Next
                    ' The sentinel has done its job and is removed before the totals are computed.
                    DvTable.Rows.RemoveAt(DvTable.Rows.Count - 1)
                    i3 = 1
                    ' i3 tracks the first grid row of the current employee group. The bound
                    ' reaches the last 合计 row, which sits at Count-2.
                    For i1 = 1 To Me.C1FlexGrid1.Rows.Count - 2
                        If Me.C1FlexGrid1.Rows(i1).StyleNew.BackColor = Color.FromArgb(255, 255, 218) Then
                            ' DvTable rows i3 to i1 are grid rows i3+1 to i1+1. This keeps code,
                            ' name and department on the group's first row and blanks them on the
                            ' rest and on both summary rows.
                            For i2 = i3 To i1
                                DvTable.Rows(i2)("职员代码") = ""
                                DvTable.Rows(i2)("职员姓名") = ""
                                DvTable.Rows(i2)("部门") = ""
                            Next
                            For i2 = 0 To Me.C1FlexGrid1.Cols.Count - 1
                                If DvTable.Columns(C1FlexGrid1.Cols(i2).Name).DataType.ToString = "System.Double" Then
                                    合计列 = Me.C1FlexGrid1.Aggregate(C1.Win.C1FlexGrid.AggregateEnum.Sum, C1FlexGrid1.GetCellRange(i3, i2, i1, i2), C1.Win.C1FlexGrid.AggregateFlags.None)
                                    If 合计列 <> 0 Then
                                        ' DvTable row i1-1 is the 合计 grid row i1, and row i1 is
                                        ' the 平均工资 row. i1-i3 is the count of data rows: a group
                                        ' at grid rows 1 to 3 with 合计 at 4 divides by 3.
                                        DvTable.Rows(i1 - 1)(C1FlexGrid1.Cols(i2).Name) = 合计列
                                        DvTable.Rows(i1)(C1FlexGrid1.Cols(i2).Name) = 合计列 / (i1 - i3)
                                    End If
                                End If
                            Next
                            ' The next group starts after the 平均工资 row, which is two rows below
                            ' 合计.
                            i3 = i1 + 2
                        End If
                    Next
            End Select
            FieldSet()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub
End Class
