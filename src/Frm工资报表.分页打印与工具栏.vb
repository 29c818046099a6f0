' Prints the salary report grid onto pages and handles the report's toolbar commands and stored
' column settings. Two PrintPage handlers share the form fields RowBegin, ColBegin, PageNo,
' NewPage and SplitRow as a cursor from one page to the next. Each call draws one page from that
' cursor, moves the cursor on, and sets HasMorePages. For a SomePages range, both handlers first
' run a pass that draws nothing and only moves the cursor to the first requested page. Toolbar
' commands change the view or the stored 列属性, 排序 and 现金面额 rows, then rebuild the grid with AddFlex
' or SetDataSource.
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports C1.Win.C1FlexGrid


Partial Public Class Frm工资报表
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Prints each grid row as its own block: header captions from row 0 sit over that row's
    ''' values. When the next visible column would pass the right margin, the block wraps to another
    ''' caption and value line pair. Blocks are stacked down the page with a dotted line between
    ''' them. The block that crosses the bottom margin is still drawn, and the next page starts at
    ''' the row after it.
    ''' </summary>
    Private Sub GztPd_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Try
            Dim Top As Integer
            Dim Left As Integer
            Dim IntColCount As Integer
            Dim RowI As Integer
            Dim ColI As Integer
            Dim TotalWidth As Integer
            ' For a SomePages range that starts after the current page, this pass repeats the
            ' layout without drawing. It moves RowBegin and PageNo on one page at a time until
            ' PageNo reaches FromPage or the rows run out.
            If e.PageSettings.PrinterSettings.PrintRange = PrintRange.SomePages And e.PageSettings.PrinterSettings.FromPage > PageNo Then
                Do
                    Top = 0
                    For RowI = RowBegin + 1 To Me.C1FlexGrid1.Rows.Count - 1
                        IntColCount = 0
                        TotalWidth = 0
                        For ColI = 0 To Me.C1FlexGrid1.Cols.Count - 1
                            If Me.C1FlexGrid1.Cols(ColI).WidthDisplay > 0 Then
                                ' The TotalWidth = 0 test places the first column of a line even
                                ' when that column alone is wider than the margins, so a wrap can
                                ' never repeat forever on the same column. Widths are divided by
                                ' 0.96, so a 96-pixel column takes 100 units on the page.
                                If TotalWidth = 0 Or TotalWidth + Me.C1FlexGrid1.Cols(ColI).WidthDisplay / 0.96 <= e.MarginBounds.Width Then
                                    TotalWidth += Me.C1FlexGrid1.Cols(ColI).WidthDisplay / 0.96
                                Else
                                    ' A wrap adds a caption line and a value line. ColI -= 1
                                    ' cancels the loop's step, so the same column is tried again
                                    ' at the start of the new line.
                                    IntColCount += 2
                                    TotalWidth = 0
                                    ColI -= 1
                                End If
                            End If
                        Next
                        ' Block height is (IntColCount + 2) line heights plus twice LineSpace;
                        ' with one wrap, IntColCount is 2 and the block is 4 lines high. The last
                        ' row never forces a break.
                        If Top + (IntColCount + 2) * Me.LineHeight + LineSpace * 2 > e.MarginBounds.Height And RowI < Me.C1FlexGrid1.Rows.Count - 1 Then
                            RowBegin = RowI
                            PageNo += 1
                            Exit For
                        Else
                            Top += (IntColCount + 2) * Me.LineHeight + LineSpace * 2
                        End If
                    Next
                    ' Ends once every row fits, or once PageNo reaches FromPage. RowBegin is then
                    ' left at the row just before the first row to print.
                    If RowI > Me.C1FlexGrid1.Rows.Count - 1 Then Exit Do
                    If PageNo > e.PageSettings.PrinterSettings.FromPage - 1 Then Exit Do
                Loop
            End If
            '打印新增的标题
            Top = 0
            ' The drawing pass uses the same width and height rules as the skipping pass, so
            ' printed pages begin where the skipped ones ended.
            For RowI = RowBegin + 1 To Me.C1FlexGrid1.Rows.Count - 1
                IntColCount = 0
                TotalWidth = 0
                For ColI = 0 To Me.C1FlexGrid1.Cols.Count - 1
                    If Me.C1FlexGrid1.Cols(ColI).WidthDisplay > 0 Then
                        If TotalWidth = 0 Or TotalWidth + Me.C1FlexGrid1.Cols(ColI).WidthDisplay / 0.96 <= e.MarginBounds.Width Then
                            ' The caption cell takes the upper line of the pair. The value cell
                            ' (rect) sits directly below it, IntColCount + 1 lines down.
                            e.Graphics.DrawString(Me.C1FlexGrid1.GetDataDisplay(0, ColI), _
                                ColHeaderFont, Brushes.Black, _
                                New Rectangle(CInt(TotalWidth) + e.PageSettings.Margins.Left, _
                                            CInt(e.PageSettings.Margins.Top) + _
                                            Top + CInt(Me.LineHeight * IntColCount), _
                                            Me.C1FlexGrid1.Cols(ColI).WidthDisplay / 0.96, _
                                            Me.LineHeight), _
                                CenterAlign)
                            e.Graphics.DrawRectangle(LinePen, _
                                New Rectangle(CInt(TotalWidth) + e.PageSettings.Margins.Left, _
                                            CInt(e.PageSettings.Margins.Top) + _
                                            Top + CInt(Me.LineHeight * IntColCount), _
                                            Me.C1FlexGrid1.Cols(ColI).WidthDisplay / 0.96, _
                                            Me.LineHeight))
                            Dim rect As New Rectangle(CInt(TotalWidth) + e.PageSettings.Margins.Left, _
                                                        Me.LineHeight * (IntColCount + 1) + CInt(e.PageSettings.Margins.Top) + Top, _
                                                        CInt(Me.C1FlexGrid1.Cols(ColI).WidthDisplay / 0.96), _
                                                        Me.LineHeight)
                            ' The alignment comes from row 1's style for every row. A column whose
                            ' alignment is none of these three gets its border but no text.
                            ' FieldSet sets only these three values.
                            Select Case Me.C1FlexGrid1.GetCellStyleDisplay(1, ColI).TextAlign
                                Case TextAlignEnum.LeftCenter
                                    e.Graphics.DrawString(Me.C1FlexGrid1.GetDataDisplay(RowI, ColI), _
                                        ItemFont, Brushes.Black, rect, Me.LeftAlign)
                                Case TextAlignEnum.RightCenter
                                    e.Graphics.DrawString(Me.C1FlexGrid1.GetDataDisplay(RowI, ColI), _
                                        ItemFont, Brushes.Black, rect, Me.RightAlign)
                                Case TextAlignEnum.CenterCenter
                                    e.Graphics.DrawString(Me.C1FlexGrid1.GetDataDisplay(RowI, ColI), _
                                        ItemFont, Brushes.Black, rect, CenterAlign)
                            End Select
                            e.Graphics.DrawRectangle(LinePen, rect)
                            TotalWidth += Me.C1FlexGrid1.Cols(ColI).WidthDisplay / 0.96
                        Else
                            IntColCount += 2
                            TotalWidth = 0
                            ColI -= 1
                        End If
                    End If
                Next
                ' The dotted separator lies LineSpace below the block and spans the full margin
                ' width, midway in the 2 × LineSpace gap before the next block.
                Dim dashVals As Single() = {1, 5}
                Dim LinePen1 As New Pen(Color.Black, 1 / 4)
                LinePen1.DashPattern = dashVals
                e.Graphics.DrawLine(LinePen1, e.PageSettings.Margins.Left, e.PageSettings.Margins.Top + Top + (IntColCount + 2) * Me.LineHeight + Me.LineSpace, e.PageSettings.Margins.Left + e.MarginBounds.Width, e.PageSettings.Margins.Top + Top + (IntColCount + 2) * Me.LineHeight + Me.LineSpace)
                LinePen1.Dispose()
                ' The break rule is the same as in the skipping pass. NewPage tells the closing
                ' Select that another page follows.
                If Top + (IntColCount + 2) * Me.LineHeight + LineSpace * 2 > e.MarginBounds.Height And RowI < Me.C1FlexGrid1.Rows.Count - 1 Then
                    Me.RowBegin = RowI
                    NewPage = True
                    Exit For
                Else
                    Top += (IntColCount + 2) * Me.LineHeight + LineSpace * 2
                End If
            Next
            ' Select Case True takes the first true branch. With no pending page, the job ends and
            ' the final page count appears in the preview form. Reaching ToPage of a SomePages
            ' range ends the job early. Otherwise another page is requested and PageNo moves on.
            Select Case True
                Case Not NewPage
                    Me.Frm打印预览.PageCount.Text = CType(Me.PageNo, String)
                    e.HasMorePages = False
                Case e.PageSettings.PrinterSettings.PrintRange = PrintRange.SomePages And e.PageSettings.PrinterSettings.ToPage <= PageNo
                    NewPage = False
                    Me.Frm打印预览.PageCount.Text = CType(Me.PageNo, String)
                    e.HasMorePages = False
                Case NewPage
                    NewPage = False
                    e.HasMorePages = True
                    PageNo += 1
            End Select
        Catch ex As System.Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Prints the grid as tables split both ways. Each band of rows ends at the next 小  计 row and
    ''' is drawn in as many column slices as the margin width needs, one slice per page, before
    ''' moving down to the next band. ColBegin marks the first column of the current slice, and
    ''' SplitRow keeps the band's line count for the later slices.
    ''' </summary>
    Private Sub GzFFB_Split_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Try
            Dim Top As Integer
            Dim Left As Integer
            Dim RowCount As Integer
            Dim RowI As Integer
            Dim ColI As Integer
            Dim ColJ As Integer
            Dim TotalWidth As Integer
            If e.PageSettings.PrinterSettings.PrintRange = PrintRange.SomePages And e.PageSettings.PrinterSettings.FromPage > PageNo Then
                Do
                    ' If a pass moves nothing, PageNo stays equal to SkipFrom and the loop exits,
                    ' so it cannot keep spinning on the final page.
                    Dim SkipFrom As Integer = PageNo
                    TotalWidth = 0
                    If ColBegin = 0 Then
                        For RowI = RowBegin + 1 To Me.C1FlexGrid1.Rows.Count - 1
                            If Me.C1FlexGrid1.Rows(RowI).Item("部门") = "小  计" Then
                                ' RowCount includes the header line: with RowBegin 0 and 小  计 at
                                ' row 5 it is 6, covering rows 1 to 5. It is capped at the number
                                ' of 20-unit lines that fit below 140 units of title and footer,
                                ' so a 1000-unit margin height allows 43.
                                RowCount = RowI - RowBegin + 1
                                If RowCount > (e.MarginBounds.Height - 140) / 20 Then RowCount = (e.MarginBounds.Height - 140) / 20
                                SplitRow = RowCount
                                Exit For
                            End If
                        Next
                    Else
                        RowCount = SplitRow
                    End If
                    For ColI = ColBegin To Me.C1FlexGrid1.Cols.Count - 1
                        If Me.C1FlexGrid1.Cols(ColI).WidthDisplay > 0 Then
                            If TotalWidth + Me.C1FlexGrid1.Cols(ColI).WidthDisplay / 0.96 <= e.MarginBounds.Width Then
                                TotalWidth += Me.C1FlexGrid1.Cols(ColI).WidthDisplay / 0.96
                            Else
                                ColBegin = ColI
                                PageNo += 1
                                Exit For
                            End If
                        End If
                        If ColI = Me.C1FlexGrid1.Cols.Count - 1 And Me.RowBegin + RowCount < Me.C1FlexGrid1.Rows.Count - 1 Then
                            ColBegin = 0
                            ' The next band starts after the last printed row: RowBegin 0 with
                            ' RowCount 6 gives RowBegin 5, so row 6 comes next.
                            RowBegin = RowBegin + (RowCount - 1)
                            PageNo += 1
                        End If
                    Next
                    If PageNo = SkipFrom Then Exit Do
                    If PageNo > e.PageSettings.PrinterSettings.FromPage - 1 Then Exit Do
                Loop
            End If
            Dim CellFont As New Font("宋体", 9, FontStyle.Regular)
            '打印标题和日期
            e.Graphics.DrawString(Me.Text, New Font("黑体", 18, FontStyle.Bold), Brushes.Black, New Rectangle(e.PageSettings.Margins.Left, e.PageSettings.Margins.Top, e.MarginBounds.Width, 30), Me.CenterAlign)
            ' Replacing " 至 " plus the start month with nothing leaves a single month when both
            ' pickers read the same; otherwise the text reads start 至 end.
            e.Graphics.DrawString("月份：" & Me.工资报表_起始月份.Text & (" 至 " & Me.工资报表_终止月份.Text).Replace(" 至 " & Me.工资报表_起始月份.Text, ""), New Font("宋体", 9, FontStyle.Regular), Brushes.Black, New Rectangle(e.PageSettings.Margins.Left, e.PageSettings.Margins.Top + 30, e.MarginBounds.Width, 20), Me.CenterAlign)
            e.Graphics.DrawString("单位名称：" & FrmMdi.单位名称.Text, New Font("宋体", 9, FontStyle.Regular), Brushes.Black, New Rectangle(e.PageSettings.Margins.Left, e.PageSettings.Margins.Top + 50, e.MarginBounds.Width, 20), Me.LeftAlign)
            e.Graphics.DrawString("第 " & PageNo.ToString & " 页", New Font("宋体", 9, FontStyle.Regular), Brushes.Black, New Rectangle(e.PageSettings.Margins.Left, e.PageSettings.Margins.Top + 50, e.MarginBounds.Width, 20), Me.RightAlign)
            TotalWidth = 0
            If ColBegin = 0 Then
                ' The band is worked out again here exactly as in the skipping pass, but only for
                ' the first column slice; later slices reuse SplitRow.
                For RowI = RowBegin + 1 To Me.C1FlexGrid1.Rows.Count - 1
                    If Me.C1FlexGrid1.Rows(RowI).Item("部门") = "小  计" Then
                        RowCount = RowI - RowBegin + 1
                        If RowCount > (e.MarginBounds.Height - 140) / 20 Then RowCount = (e.MarginBounds.Height - 140) / 20
                        SplitRow = RowCount
                        Exit For
                    End If
                Next
            Else
                RowCount = SplitRow
            End If
            ' Each visible column is drawn top to bottom: the caption 70 units below the top
            ' margin, then RowCount - 1 data rows 20 units apart. Cells are set 2 units inside the
            ' outer frame that is drawn after the loop.
            For ColI = ColBegin To Me.C1FlexGrid1.Cols.Count - 1
                If Me.C1FlexGrid1.Cols(ColI).WidthDisplay > 0 Then
                    If TotalWidth + Me.C1FlexGrid1.Cols(ColI).WidthDisplay / 0.96 <= e.MarginBounds.Width Then
                        e.Graphics.DrawString(Me.C1FlexGrid1.GetDataDisplay(0, ColI), CellFont, Brushes.Black, New Rectangle(CInt(TotalWidth + e.PageSettings.Margins.Left + 2), CInt(e.PageSettings.Margins.Top) + 70, CInt(Me.C1FlexGrid1.Cols(ColI).WidthDisplay / 0.96), 20), CenterAlign)
                        e.Graphics.DrawRectangle(LinePen, New Rectangle(CInt(TotalWidth + e.PageSettings.Margins.Left + 2), CInt(e.PageSettings.Margins.Top) + 70, CInt(Me.C1FlexGrid1.Cols(ColI).WidthDisplay / 0.96), 20))
                        For ColJ = 1 To RowCount - 1
                            Dim rect As New Rectangle(CInt(TotalWidth + e.PageSettings.Margins.Left + 2), CInt(ColJ * 20 + e.PageSettings.Margins.Top) + 70, CInt(Me.C1FlexGrid1.Cols(ColI).WidthDisplay / 0.96), 20)
                            ' Here each data row uses its own style for alignment, unlike the
                            ' per-row blocks above, which take it from row 1.
                            Select Case Me.C1FlexGrid1.GetCellStyleDisplay(ColJ + RowBegin, ColI).TextAlign
                                Case TextAlignEnum.LeftCenter
                                    e.Graphics.DrawString(Me.C1FlexGrid1.GetDataDisplay(ColJ + RowBegin, ColI), _
                                        CellFont, Brushes.Black, rect, Me.LeftAlign)
                                Case TextAlignEnum.RightCenter
                                    e.Graphics.DrawString(Me.C1FlexGrid1.GetDataDisplay(ColJ + RowBegin, ColI), _
                                        CellFont, Brushes.Black, rect, Me.RightAlign)
                                Case TextAlignEnum.CenterCenter
                                    Select Case True
                                        ' In Boolean columns, True prints as a check mark and
                                        ' False leaves the cell empty.
                                        Case Me.C1FlexGrid1.Cols(ColI).DataType Is GetType(Boolean) And Me.C1FlexGrid1.GetDataDisplay(ColJ + RowBegin, ColI) = "True"
                                            e.Graphics.DrawString("√", CellFont, Brushes.Black, rect, Me.CenterAlign)
                                        Case Me.C1FlexGrid1.Cols(ColI).DataType Is GetType(Boolean) And Me.C1FlexGrid1.GetDataDisplay(ColJ + RowBegin, ColI) = "False"
                                        Case Else
                                            e.Graphics.DrawString(Me.C1FlexGrid1.GetDataDisplay(ColJ + RowBegin, ColI), _
                                                   CellFont, Brushes.Black, rect, Me.CenterAlign)
                                    End Select
                            End Select
                            e.Graphics.DrawRectangle(LinePen, rect)
                        Next
                        TotalWidth += (Me.C1FlexGrid1.Cols(ColI).WidthDisplay / 0.96)
                    Else
                        ' When a column does not fit, the next page resumes at this column with
                        ' the same rows, since RowCount then comes from SplitRow.
                        ColBegin = ColI
                        NewPage = True
                        Exit For
                    End If
                End If
                ' This test runs for every column, visible or not. Reaching the last column with
                ' rows still left starts a new band at column 0.
                If ColI = Me.C1FlexGrid1.Cols.Count - 1 And Me.RowBegin + RowCount < Me.C1FlexGrid1.Rows.Count - 1 Then
                    ColBegin = 0
                    RowBegin = RowBegin + (RowCount - 1)
                    NewPage = True
                End If
            Next
            CellFont.Dispose()
            ' The outer frame lies 2 units around the cells: TotalWidth + 4 wide and RowCount
            ' lines + 4 high.
            e.Graphics.DrawRectangle(LinePen, New Rectangle(e.PageSettings.Margins.Left, e.PageSettings.Margins.Top + 68, TotalWidth + 4, RowCount * 20 + 4))
            ' The footer line sits just under the table: print date on the left, operator in the
            ' centre, a fixed label on the right.
            e.Graphics.DrawString("打印日期：" & Date.Today.ToShortDateString, New Font("宋体", 9, FontStyle.Regular), Brushes.Black, New Rectangle(e.PageSettings.Margins.Left, e.PageSettings.Margins.Top + RowCount * 20 + 70, e.MarginBounds.Width, 30), Me.LeftAlign)
            e.Graphics.DrawString("操作员：" & FrmMdi.操作员.Text, New Font("宋体", 9, FontStyle.Regular), Brushes.Black, New Rectangle(e.PageSettings.Margins.Left, e.PageSettings.Margins.Top + RowCount * 20 + 70, e.MarginBounds.Width, 30), Me.CenterAlign)
            e.Graphics.DrawString("【萨博软件】", New Font("宋体", 9, FontStyle.Regular), Brushes.Black, New Rectangle(e.PageSettings.Margins.Left, e.PageSettings.Margins.Top + RowCount * 20 + 70, e.MarginBounds.Width, 30), Me.RightAlign)
            ' Pages end by the same rules as in GztPd_PrintPage.
            Select Case True
                Case Not NewPage
                    Me.Frm打印预览.PageCount.Text = CType(Me.PageNo, String)
                    e.HasMorePages = False
                Case e.PageSettings.PrinterSettings.PrintRange = PrintRange.SomePages And e.PageSettings.PrinterSettings.ToPage <= PageNo
                    NewPage = False
                    Me.Frm打印预览.PageCount.Text = CType(Me.PageNo, String)
                    e.HasMorePages = False
                Case NewPage
                    NewPage = False
                    e.HasMorePages = True
                    PageNo += 1
            End Select
        Catch ex As System.Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' A change to either month rebuilds the grid for the new range; Frm工资报表_Load attaches these
    ''' handlers.
    ''' </summary>
    Private Sub 工资报表_起始月份_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        AddFlex()
    End Sub

    Private Sub 工资报表_终止月份_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        AddFlex()
    End Sub

    ''' <summary>
    ''' Stores the new width in 列属性 for this report and column, where FieldSet reads it the next
    ''' time. OleDb binds ? placeholders by position, so the parameters must be added in this order;
    ''' their names do not matter.
    ''' </summary>
    Private Sub C1FlexGrid1_AfterResizeColumn(sender As Object, e As C1.Win.C1FlexGrid.RowColEventArgs) Handles C1FlexGrid1.AfterResizeColumn
        Try
            Me.cmd = New OleDbCommand("UPDATE 列属性 SET 列宽=? WHERE 所属窗体=? AND 列名=?", FrmLogin.SystemCon)
            Me.cmd.Parameters.AddWithValue("@列宽", C1FlexGrid1.Cols(e.Col).Width.ToString)
            Me.cmd.Parameters.AddWithValue("@所属窗体", Me.Text)
            ' A column without a name is matched against an empty 列名.
            Me.cmd.Parameters.AddWithValue("@列名", If(Me.C1FlexGrid1.Cols(e.Col).Name, ""))
            Me.cmd.ExecuteNonQuery()
        Catch ex As System.Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 列属性_Click(sender As Object, e As C1.Win.C1Command.ClickEventArgs) Handles 列属性.Click
        Try
            ' The dialog gets this report's title, the same value FieldSet uses as 所属窗体. On OK the
            ' grid is rebuilt so the settings apply.
            Dim Frm列属性 As New Frm列属性
            Frm列属性.Text = Me.Text
            If Frm列属性.ShowDialog = Windows.Forms.DialogResult.OK Then
                AddFlex()
            End If
        Catch ex As System.Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 刷新_Click(sender As Object, e As C1.Win.C1Command.ClickEventArgs) Handles 刷新.Click
        AddFlex()
    End Sub

    Private Sub 关闭_Click(sender As Object, e As C1.Win.C1Command.ClickEventArgs) Handles 关闭.Click
        Me.Close()
    End Sub

    Private Sub 冻结列_Click(sender As Object, e As C1.Win.C1Command.ClickEventArgs) Handles 冻结列.Click
        Try
            ' The box starts with the current frozen count. Cancel or an empty answer returns ""
            ' and changes nothing, a negative number is ignored, and text that is not a number
            ' throws and is shown by the Catch.
            Dim A As String = InputBox("冻结列：", , Me.C1FlexGrid1.Cols.Frozen)
            If A = "" Then Exit Try
            If CDbl(A) >= 0 Then
                Me.C1FlexGrid1.Cols.Frozen = CInt(A)
            End If
        Catch ex As System.Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 排序_Click(sender As Object, e As C1.Win.C1Command.ClickEventArgs) Handles 排序.Click
        Try
            Dim Frm排序 As New Frm排序
            Frm排序.Text = Me.Text
            If Frm排序.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' Reads the sort expression stored under this report's title. If no row exists,
                ' ExecuteScalar gives Nothing and the current sort stays. SetDataSource then
                ' rebuilds the grid from Dv1.
                Me.cmd = New OleDbCommand("SELECT 排序结果 FROM 排序 WHERE 所属窗体=?", FrmLogin.SystemCon)
                Me.cmd.Parameters.AddWithValue("@所属窗体", Me.Text)
                If Not IsNothing(Me.cmd.ExecuteScalar) Then
                    Me.Dv1.Sort = CStr(Me.cmd.ExecuteScalar)
                    Me.SetDataSource()
                End If
            End If
        Catch ex As System.Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Frm工资报表_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Both pickers start at the current period; their handlers are joined only after that.
            工资报表_起始月份.Value = CDate(FrmMdi.当前期间.Text)
            工资报表_终止月份.Value = CDate(FrmMdi.当前期间.Text)
            ' The handlers are added only after both values are set, so setting those values does
            ' not run AddFlex twice before the call below.
            AddHandler 工资报表_起始月份.ValueChanged, AddressOf 工资报表_起始月份_ValueChanged
            AddHandler 工资报表_终止月份.ValueChanged, AddressOf 工资报表_终止月份_ValueChanged
            AddFlex()
        Catch ex As System.Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Applies 列属性 (列宽, 显示, 数据类型) of this report to the grid columns of the same name; ID and
    ''' columns without a row keep their defaults, and captions are left as they are.
    ''' </summary>
    Private Sub FieldSet()
        Try
            ' ID stays hidden even when 列属性 has no row for it.
            If C1FlexGrid1.Cols.IndexOf("ID") <> -1 Then C1FlexGrid1.Cols("ID").Visible = False
            ' Rows come in 排序 order. Only width, visibility, format and alignment are set, so that
            ' order does not move columns.
            cmd = New OleDbCommand("SELECT 列名,列宽,显示,数据类型 FROM 列属性 WHERE 所属窗体=? ORDER BY 排序 ASC", FrmLogin.SystemCon)
            cmd.Parameters.AddWithValue("所属窗体", Me.Text)
            Myreader = cmd.ExecuteReader
            Do While Myreader.Read
                If C1FlexGrid1.Cols.IndexOf(CStr(Myreader("列名"))) <> -1 Then
                    With C1FlexGrid1.Cols(CStr(Myreader("列名")))
                        .Width = Myreader("列宽")
                        .Visible = Myreader("显示")
                        .TextAlignFixed = TextAlignEnum.CenterCenter
                        ' 数据类型 picks format and alignment: 日期 as yyyy-MM-dd and centred, 实数 with
                        ' two decimals and right-aligned, 整数 right-aligned, 是/否 centred, anything
                        ' else left-aligned. The print handlers read these alignments back when
                        ' drawing.
                        Select Case Myreader("数据类型")
                            Case "日期" : .Format = "yyyy-MM-dd" : .TextAlign = TextAlignEnum.CenterCenter
                            Case "实数" : .Format = "N2" : .TextAlign = TextAlignEnum.RightCenter
                            Case "整数" : .TextAlign = TextAlignEnum.RightCenter
                            Case "是/否" : .TextAlign = TextAlignEnum.CenterCenter
                            Case Else : .TextAlign = TextAlignEnum.LeftCenter
                        End Select
                    End With
                End If
            Loop
            Myreader.Close()
        Catch ex As System.Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' 工资统计表 layouts: CheckAutoToggle has already flipped the clicked one, the other takes the
    ''' opposite so that exactly one is checked.
    ''' </summary>
    Private Sub 月份_Click(ByVal sender As Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 月份.Click, 项目.Click
        Try
            If e.CallerLink.Command.Name = "月份" Then 项目.Checked = Not 月份.Checked Else 月份.Checked = Not 项目.Checked
            AddFlex()
        Catch ex As System.Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The settings of each report: the payslip print format (工资条), the cash notes of 工资配款表 in
    ''' 现金面额 (名称, 面值, 对应工资项目), the bank file format (银行代发表).
    ''' </summary>
    Private Sub 设置_Click(ByVal sender As Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 设置.Click, 格式.Click
        Try
            ' The dialog depends on the report title; any other title does nothing.
            Select Case Me.Text
                Case "工资条"
                    Dim Frm As New Frm工资条
                    Frm.ShowDialog()
                Case "银行代发表"
                    Dim Frm As New Frm银行文件格式
                    Frm.ShowDialog()
                Case "工资配款表"
                    Dim Table As New DataTable
                    Dim Adp As New OleDbDataAdapter("SELECT 名称,面值,对应工资项目 FROM 现金面额", FrmLogin.SystemCon)
                    Adp.Fill(Table)
                    ' A small dialog is built in code around a DataGridView bound to Table, so
                    ' edits stay in Table until OK is pressed.
                    Dim Frm As New Form, Grid As New DataGridView, BtnOK As New Button
                    Frm.Text = "现金面额" : Grid.Dock = DockStyle.Fill : Grid.DataSource = Table
                    BtnOK.Text = "确定" : BtnOK.Dock = DockStyle.Bottom : BtnOK.DialogResult = Windows.Forms.DialogResult.OK
                    Frm.Controls.Add(Grid) : Frm.Controls.Add(BtnOK)
                    If Frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                        ' On OK the stored notes are replaced: every row is deleted, then each
                        ' grid row is inserted again.
                        cmd = New OleDbCommand("DELETE * FROM 现金面额", FrmLogin.SystemCon)
                        cmd.ExecuteNonQuery()
                        ' Notes are split in the order they are stored, so they are kept in grid order.
                        For Each Row As DataRow In Table.Select()
                            ' Table.Select() returns only current rows, so rows removed in the
                            ' grid are not inserted again. Rows without a 名称 are dropped.
                            If Not IsDBNull(Row("名称")) Then
                                cmd = New OleDbCommand("INSERT INTO 现金面额(名称,面值,对应工资项目) VALUES (?,?,?)", FrmLogin.SystemCon)
                                cmd.Parameters.AddWithValue("名称", Row("名称"))
                                cmd.Parameters.AddWithValue("面值", Row("面值"))
                                cmd.Parameters.AddWithValue("对应工资项目", Row("对应工资项目"))
                                cmd.ExecuteNonQuery()
                            End If
                        Next
                        ' AddFlex rebuilds the grid after the change.
                        AddFlex()
                    End If
            End Select
        Catch ex As System.Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 过滤_Click(ByVal sender As Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 过滤.Click
        Try
            ' The filter dialog works on MyTable and the report title. Its SQLresult becomes Dv1's
            ' row filter.
            NewFilter.FilterTable = MyTable
            NewFilter.Text = Me.Text
            If NewFilter.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Dv1.RowFilter = NewFilter.SQLresult
                ' The grid shows a copy of Dv1, so it is rebuilt, as after 排序.
                SetDataSource()
            End If
        Catch ex As System.Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 页面设置_Click(ByVal sender As Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 页面设置.Click
        Try
            ' The same dialog and 页面设置 row as in Frm人事报表, keyed by this report's title.
            Frm人事报表.PageSetup(Me.Text)
        Catch ex As System.Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
