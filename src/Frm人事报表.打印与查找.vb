' Prints the grid as a paginated report and provides find, refresh and page-setup commands for the
' form. 打印预览_Click resets the shared counters PageNo, ColBegin, RowBegin and NewPage, then
' attaches Pd_PrintPage to a document built by PageDoc. Pd_PrintPage draws one page per call and
' advances those counters, so the pages fit the grid's columns across and then move down in bands
' of rows. PageSetup stores page settings that PageDoc reads back. The find handlers share
' FindRowIndex and FindColIndex with the dialog that 查找和替换_Click opens, and each search starts
' with ClearFind.
Imports System.Drawing.Printing
Partial Public Class Frm人事报表
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    ''' <summary>
    ''' Called once per page; everything it knows about progress comes from the form fields PageNo,
    ''' ColBegin, RowBegin and NewPage, so they must be reset before each print or preview run.
    ''' </summary>
    Private Sub Pd_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Try
            ' For a page range starting past the current page, this runs the same layout without
            ' drawing; e.g. PageNo 1 and FromPage 3 give two passes, leaving PageNo at 3 with
            ' ColBegin and RowBegin where page 3 begins.
            If e.PageSettings.PrinterSettings.PrintRange = System.Drawing.Printing.PrintRange.SomePages And e.PageSettings.PrinterSettings.FromPage > PageNo Then
                '如果选择的打印范围不是所有页，并且第一页不是要打印的第一页，那么在当前页码之前的页码不会打印，
                '利用循环计算出不打印的页码总数，并加到当前页码中的打印纸张张数，这样realpage变量代表的页码就是即将要打印的页码。
                For realpage As Short = PageNo To e.PageSettings.PrinterSettings.FromPage - 1
                    '循环计算已不打印数据所占的页数，确保在页码之前的页码不会被打印
                    Dim width As Integer
                    Dim i As Integer, j As Integer
                    width = 0
                    j = 0
                    ' Rows per page counts the header row; with 860 usable units and DefaultSize
                    ' 20 that is 43, i.e. 42 data rows, while a shorter tail keeps only the
                    ' remaining rows plus one.
                    If Me.C1FlexGrid1.Rows.Count - RowBegin <= (e.MarginBounds.Height - 140) / Me.C1FlexGrid1.Rows.DefaultSize Then
                        j = Me.C1FlexGrid1.Rows.Count - RowBegin '计算一页中的总行数
                    Else
                        j = (e.MarginBounds.Height - 140) / Me.C1FlexGrid1.Rows.DefaultSize '计算一页中的总行数
                    End If
                    For i = Me.ColBegin To Me.C1FlexGrid1.Cols.Count - 1 '循环决定并输出每个数据
                        If Me.C1FlexGrid1.Cols(i).WidthDisplay > 0 Then
                            ' Dividing the display width by 0.96 turns 96-dpi pixels into the
                            ' page's hundredths of an inch, so a 96-pixel column takes 100 units.
                            If width + Me.C1FlexGrid1.Cols(i).WidthDisplay / 0.96 <= e.MarginBounds.Width Then '如果不在一页的宽度内
                                width += Me.C1FlexGrid1.Cols(i).WidthDisplay / 0.96 '加上本列宽度
                            Else
                                ' The first column that does not fit starts the next page, which
                                ' repeats the same row band with the columns to its right.
                                ColBegin = i
                                Exit For '跳出循环
                            End If
                        End If
                        ' Reached only when every remaining column fit; rows RowBegin+1 to
                        ' RowBegin+j-1 were used, so RowBegin+j-1 becomes the base of the next
                        ' band.
                        If i = Me.C1FlexGrid1.Cols.Count - 1 And RowBegin + j < Me.C1FlexGrid1.Rows.Count Then
                            ColBegin = 0
                            RowBegin += j - 1
                        End If
                    Next i
                    ' Each skipped pass counts as one page, whether it moved across columns or
                    ' down rows.
                    PageNo += 1
                Next realpage
            End If

            '*******打印页头********
            e.Graphics.DrawString(Me.Text, New Font("黑体", 18, FontStyle.Bold), Brushes.Black, New Rectangle(e.PageSettings.Margins.Left, e.PageSettings.Margins.Top, e.MarginBounds.Width, 30), CenterAlign) '打印标题
            ' Company name and page number share one rectangle, one left-aligned and one
            ' right-aligned.
            e.Graphics.DrawString("单位名称：" & FrmMdi.单位名称.Text, New Font("宋体", 9, FontStyle.Regular), Brushes.Black, New Rectangle(e.PageSettings.Margins.Left, e.PageSettings.Margins.Top + 50, e.MarginBounds.Width, 20), LeftAlign) '打印公司名称
            e.Graphics.DrawString("第 " & PageNo.ToString & " 页", New Font("宋体", 9, FontStyle.Regular), Brushes.Black, New Rectangle(e.PageSettings.Margins.Left, e.PageSettings.Margins.Top + 50, e.MarginBounds.Width, 20), RightAlign) '打印页码

            Dim width1 As Integer
            Dim m As Integer, n As Integer, l As Integer
            ' Same row-count rule as the skip loop; the two must stay identical or skipped pages
            ' will not match printed ones.
            width1 = 0
            l = 0
            '*******开始打印表格*********
            If Me.C1FlexGrid1.Rows.Count - RowBegin <= (e.MarginBounds.Height - 140) / Me.C1FlexGrid1.Rows.DefaultSize Then
                l = Me.C1FlexGrid1.Rows.Count - RowBegin '计算一 页中的总行数
            Else
                l = (e.MarginBounds.Height - 140) / Me.C1FlexGrid1.Rows.DefaultSize '计算一页中的总行数
            End If
            Dim CellFont As New Font("宋体", 9, FontStyle.Regular)
            ' Columns with zero display width are hidden in the grid and get neither space nor
            ' output.
            For m = Me.ColBegin To Me.C1FlexGrid1.Cols.Count - 1 '开始循环打印每列
                If Me.C1FlexGrid1.Cols(m).WidthDisplay > 0 Then
                    If width1 + Me.C1FlexGrid1.Cols(m).WidthDisplay / 0.96 <= e.MarginBounds.Width Then
                        ' Row 0 is the grid header and is printed on every page at Top+70,
                        ' whatever RowBegin is.
                        e.Graphics.DrawString(Me.C1FlexGrid1.GetDataDisplay(0, m), CellFont, Brushes.Black, New Rectangle(width1 + e.PageSettings.Margins.Left + 2, e.PageSettings.Margins.Top + 70, Me.C1FlexGrid1.Cols(m).WidthDisplay / 0.96, Me.C1FlexGrid1.Rows.DefaultSize), CenterAlign)
                        e.Graphics.DrawRectangle(LinePen, New Rectangle(width1 + e.PageSettings.Margins.Left + 2, e.PageSettings.Margins.Top + 70, Me.C1FlexGrid1.Cols(m).WidthDisplay / 0.96, Me.C1FlexGrid1.Rows.DefaultSize))
                        ' Data rows are read at RowBegin+n, so row n of the page sits n row
                        ' heights below the header.
                        For n = 1 To l - 1
                            Dim realrect As New Rectangle(width1 + e.PageSettings.Margins.Left + 2, n * Me.C1FlexGrid1.Rows.DefaultSize + e.PageSettings.Margins.Top + 70, Me.C1FlexGrid1.Cols(m).WidthDisplay / 0.96, Me.C1FlexGrid1.Rows.DefaultSize)
                            ' Alignment follows the cell's display style; cells whose alignment is
                            ' none of these three get only their border.
                            Select Case Me.C1FlexGrid1.GetCellStyleDisplay(n + RowBegin, m).TextAlign
                                Case C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter
                                    e.Graphics.DrawString(Me.C1FlexGrid1.GetDataDisplay(n + RowBegin, m), CellFont, Brushes.Black, realrect, LeftAlign)
                                Case C1.Win.C1FlexGrid.TextAlignEnum.RightCenter
                                    e.Graphics.DrawString(Me.C1FlexGrid1.GetDataDisplay(n + RowBegin, m), CellFont, Brushes.Black, realrect, RightAlign)
                                Case C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                                    ' Boolean columns show a check mark for True and stay blank
                                    ' for False instead of printing the words.
                                    If ((Me.C1FlexGrid1.Cols(m).DataType Is GetType(Boolean)) And Me.C1FlexGrid1.GetDataDisplay(n + RowBegin, m) = "True") Then
                                        e.Graphics.DrawString("√", CellFont, Brushes.Black, realrect, CenterAlign)
                                    ElseIf ((Me.C1FlexGrid1.Cols(m).DataType Is GetType(Boolean)) And Me.C1FlexGrid1.GetDataDisplay(n + RowBegin, m) = "False") Then
                                        '逻辑上的布尔型为空
                                    Else
                                        e.Graphics.DrawString(Me.C1FlexGrid1.GetDataDisplay(n + RowBegin, m), CellFont, Brushes.Black, realrect, CenterAlign)
                                    End If
                            End Select
                            e.Graphics.DrawRectangle(LinePen, realrect)
                        Next n
                        width1 += Me.C1FlexGrid1.Cols(m).WidthDisplay / 0.96
                    Else
                        ' Setting NewPage here tells the end of the method to request another page
                        ' for the remaining columns.
                        ColBegin = m
                        NewPage = True
                        Exit For '跳出循环
                    End If
                End If
                ' Moving down a band only happens after the last column is placed; if all rows are
                ' done, NewPage stays False and printing ends.
                If m = Me.C1FlexGrid1.Cols.Count - 1 And RowBegin + l < Me.C1FlexGrid1.Rows.Count Then
                    ColBegin = 0
                    RowBegin += l - 1
                    NewPage = True
                End If
            Next m
            CellFont.Dispose()
            ' The outer frame sits 2 units outside the cells on each side, so it is 4 wider and
            ' taller than the printed cells.
            e.Graphics.DrawRectangle(LinePen, New Rectangle(e.PageSettings.Margins.Left, e.PageSettings.Margins.Top + 68, width1 + 4, l * Me.C1FlexGrid1.Rows.DefaultSize + 4))
            ' The footer goes directly under the last printed row, so its height depends on l, not
            ' on the page size.
            e.Graphics.DrawString("打印日期：" & Date.Today.ToShortDateString, New Font("宋体", 9, FontStyle.Regular), Brushes.Black, New Rectangle(e.PageSettings.Margins.Left, e.PageSettings.Margins.Top + l * Me.C1FlexGrid1.Rows.DefaultSize + 70, e.MarginBounds.Width, 30), LeftAlign) '打印时间
            e.Graphics.DrawString("操作员：" & FrmMdi.操作员.Text, New Font("宋体", 9, FontStyle.Regular), Brushes.Black, New Rectangle(e.PageSettings.Margins.Left, e.PageSettings.Margins.Top + l * Me.C1FlexGrid1.Rows.DefaultSize + 70, e.MarginBounds.Width, 30), CenterAlign) '打印操作员
            e.Graphics.DrawString("【萨博软件】", New Font("宋体", 9, FontStyle.Regular), Brushes.Black, New Rectangle(e.PageSettings.Margins.Left, e.PageSettings.Margins.Top + l * Me.C1FlexGrid1.Rows.DefaultSize + 70, e.MarginBounds.Width, 30), RightAlign) '打印版权信息
            ' The first true case wins. A run ends when no page was requested or the chosen
            ' range's last page is reached; PageCount on the preview form records the final page
            ' number.
            Select Case True
                Case (Not NewPage) '如果已到页尾
                    Frm打印预览.PageCount.Text = Me.PageNo
                    e.HasMorePages = False
                Case e.PageSettings.PrinterSettings.PrintRange = System.Drawing.Printing.PrintRange.SomePages And e.PageSettings.PrinterSettings.ToPage <= PageNo '如果已到设置要打印的最后一页
                    Frm打印预览.PageCount.Text = Me.PageNo
                    e.HasMorePages = False
                Case NewPage
                    NewPage = False
                    e.HasMorePages = True
                    ' PageNo is only incremented when another page follows, so it equals the last
                    ' page number when printing stops.
                    PageNo += 1
            End Select
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 刷新_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 刷新.Click
        ' Refresh reruns the form's load handler with the click's arguments.
        FrmRSDAGL_Load(sender, e)
    End Sub
#Region "查找和替换"
    ''' <summary>
    ''' Removes find highlighting by giving every data cell, row 1 onward, a style whose back colour
    ''' element is cleared; the header row is left alone.
    ''' </summary>
    Private Sub ClearFind()
        Try
            Dim cellstyle As C1.Win.C1FlexGrid.CellStyle
            cellstyle = Me.C1FlexGrid1.Styles.Add("ClearFind")
            cellstyle.Clear(C1.Win.C1FlexGrid.StyleElementFlags.BackColor)
            Dim cellRange As C1.Win.C1FlexGrid.CellRange
            cellRange = Me.C1FlexGrid1.GetCellRange(1, 0, Me.C1FlexGrid1.Rows.Count - 1, Me.C1FlexGrid1.Cols.Count - 1)
            cellRange.Style = Me.C1FlexGrid1.Styles("ClearFind")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Opens the find dialog modally; its buttons call back into this form's handlers while it is
    ''' shown.
    ''' </summary>
    Private Sub 查找和替换_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 查找和替换.Click
        Try
            ' Removing before adding keeps a single subscription per button no matter how often
            ' the dialog is opened; RemoveHandler on an absent handler does nothing.
            RemoveHandler NewFind.查找全部.Click, AddressOf 查找全部_Click
            RemoveHandler NewFind.查找下一个.Click, AddressOf 查找下一个_Click
            AddHandler NewFind.查找全部.Click, AddressOf 查找全部_Click
            AddHandler NewFind.查找下一个.Click, AddressOf 查找下一个_Click
            RemoveHandler NewFind.全部替换.Click, AddressOf 全部替换_Click
            RemoveHandler NewFind.替换.Click, AddressOf 替换_Click
            AddHandler NewFind.全部替换.Click, AddressOf 全部替换_Click
            AddHandler NewFind.替换.Click, AddressOf 替换_Click
            NewFind.R列名.Items.Clear()
            ' Column 0 is skipped, and only editable columns are offered by name.
            For i As Integer = 1 To Me.C1FlexGrid1.Cols.Count - 1
                If Me.C1FlexGrid1.Cols(i).AllowEditing Then
                    NewFind.R列名.Items.Add(Me.C1FlexGrid1.Cols(i).Name)
                End If
            Next i
            ' Resets the 查找下一个 cursor to the first data row and column.
            FindRowIndex = 1
            FindColIndex = 0
            NewFind.TabControl1.TabPages.RemoveByKey("TabReplace")
            NewFind.ShowDialog()
            ' Set only after the dialog closes.
            Find = True
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    '查找全部
    Private Sub 查找全部_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Finds every matching data cell and highlights each with the same style.
        Try
            Call ClearFind()
            Dim ToFindStr As String = ""
            '确保当查找内容为时间时候的随机性
            If IsDate(NewFind.F查找内容.Text) = True Then
                ' A date-like entry is also compared in yyyy-MM-dd form, so it can match dates
                ' shown in that format.
                ToFindStr = Format(CDate(NewFind.F查找内容.Text), "yyyy-MM-dd")
            Else
                ToFindStr = NewFind.F查找内容.Text
            End If
            Dim s As C1.Win.C1FlexGrid.CellStyle
            s = Me.C1FlexGrid1.Styles.Add("Find")
            ' 达到显示效果可以选择字体颜色或者背景颜色，可谓效果是一致的。
            s.BackColor = System.Drawing.Color.FromArgb(222, 239, 199)
            For i As Integer = 1 To Me.C1FlexGrid1.Rows.Count - 1
                For j As Integer = 0 To Me.C1FlexGrid1.Cols.Count - 1
                    ' A cell matches by equality when 精确匹配 is checked, otherwise by containing the
                    ' text, against either the normalised or the raw entry; with 突出显示 unchecked
                    ' nothing is ever highlighted.
                    If (Me.C1FlexGrid1.GetDataDisplay(i, j) = ToFindStr And NewFind.F精确匹配.Checked = True And NewFind.F突出显示.Checked = True) Or (Me.C1FlexGrid1.GetDataDisplay(i, j).IndexOf(ToFindStr) <> -1 And NewFind.F精确匹配.Checked = False And NewFind.F突出显示.Checked = True) Or (Me.C1FlexGrid1.GetDataDisplay(i, j) = NewFind.F查找内容.Text And NewFind.F精确匹配.Checked = True And NewFind.F突出显示.Checked = True) Or (Me.C1FlexGrid1.GetDataDisplay(i, j).IndexOf(NewFind.F查找内容.Text) <> -1 And NewFind.F精确匹配.Checked = False And NewFind.F突出显示.Checked = True) Then
                        '当单元格内容符合查找要求时，设置背景色
                        '设置格式精确匹配时，“F查找内容.Text”没有替换为时间格，故也要考虑
                        Me.C1FlexGrid1.SetCellStyle(i, j, s)
                    End If
                Next j
            Next i
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    '查找下一个
    Private Sub 查找下一个_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' Highlights only the next match after the stored cursor, clearing the previous
            ' highlight first.
            Call ClearFind()
            Dim ToFindStr As String = ""
            '确保当查找内容为时间时候的随机性
            If IsDate(NewFind.F查找内容.Text) = True Then
                ToFindStr = Format(CDate(NewFind.F查找内容.Text), "yyyy-MM-dd")
            Else
                ToFindStr = NewFind.F查找内容.Text
            End If
            Dim s As C1.Win.C1FlexGrid.CellStyle
            s = Me.C1FlexGrid1.Styles.Add("Find")
            ' 达到显示效果可以选择字体颜色或者背景颜色，可谓效果是一致的。
            s.BackColor = System.Drawing.Color.FromArgb(222, 239, 199)
            ' The scan resumes at FindRowIndex and FindColIndex; only the first row starts
            ' mid-row, later rows start at column 0.
            For i As Integer = FindRowIndex To Me.C1FlexGrid1.Rows.Count - 1
                For j As Integer = FindColIndex To Me.C1FlexGrid1.Cols.Count - 1
                    If (Me.C1FlexGrid1.GetDataDisplay(i, j) = ToFindStr And NewFind.F精确匹配.Checked = True And NewFind.F突出显示.Checked = True) Or (Me.C1FlexGrid1.GetDataDisplay(i, j).IndexOf(ToFindStr) <> -1 And NewFind.F精确匹配.Checked = False And NewFind.F突出显示.Checked = True) Or (Me.C1FlexGrid1.GetDataDisplay(i, j) = NewFind.F查找内容.Text And NewFind.F精确匹配.Checked = True And NewFind.F突出显示.Checked = True) Or (Me.C1FlexGrid1.GetDataDisplay(i, j).IndexOf(NewFind.F查找内容.Text) <> -1 And NewFind.F精确匹配.Checked = False And NewFind.F突出显示.Checked = True) Then
                        Me.C1FlexGrid1.SetCellStyle(i, j, s)
                        ' Storing the column after the hit makes the next click continue past it;
                        ' if that equals Cols.Count, the next row is taken.
                        FindColIndex = j + 1
                        FindRowIndex = i
                        Exit Sub
                    End If
                Next j
                ' When the last row holds no further match, the message is shown and the cursor
                ' stays where the last hit left it.
                If i < Me.C1FlexGrid1.Rows.Count - 1 Then
                    FindColIndex = 0
                Else
                    MsgBox("已查找完毕！", 64)
                    Exit For
                End If
            Next i

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Handles both the preview and the print command, told apart by the caller's command name.
    ''' </summary>
    Private Sub 打印预览_Click(ByVal sender As Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 打印预览.Click, 打印.Click
        Try
            Frm打印预览 = New Frm打印预览
            ' These formats are shared with Pd_PrintPage, which uses them for every string it
            ' draws.
            LeftAlign.Alignment = StringAlignment.Near : LeftAlign.LineAlignment = StringAlignment.Center
            RightAlign.Alignment = StringAlignment.Far : RightAlign.LineAlignment = StringAlignment.Center
            CenterAlign.Alignment = StringAlignment.Center : CenterAlign.LineAlignment = StringAlignment.Center
            ' Counters start fresh so that Pd_PrintPage begins at the first page and row of the
            ' grid.
            PageNo = 1 : ColBegin = 0 : RowBegin = 0 : NewPage = False
            ' The form's title is the key for its stored page settings.
            Dim PDoc1 As PrintDocument = PageDoc(Text)
            AddHandler PDoc1.PrintPage, AddressOf Pd_PrintPage
            Frm打印预览.PrintPreviewControl1.Document = PDoc1
            Dim dialog As New PrintDialog()
            dialog.Document = PDoc1
            ' In preview mode the preview form renders every page first, and a print follows only
            ' if it closes with OK.
            If e.CallerLink.Command.Name = "打印预览" Then
                If Frm打印预览.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Try
                ' Rendering the preview moved the page counters, so they restart for the print.
                PageNo = 1 : ColBegin = 0 : RowBegin = 0 : NewPage = False
                dialog.AllowSomePages = True
                dialog.PrinterSettings.MinimumPage = 1
                ' The last page number comes from the count Pd_PrintPage wrote into PageCount when
                ' the preview reached its final page.
                dialog.PrinterSettings.MaximumPage = CInt(Frm打印预览.PageCount.Text)
                dialog.PrinterSettings.FromPage = 1
                dialog.PrinterSettings.ToPage = dialog.PrinterSettings.MaximumPage
            End If
            ' For the print command no page range is enabled, so the whole grid is printed.
            If dialog.ShowDialog() = Windows.Forms.DialogResult.OK Then PDoc1.Print()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 页面设置_Click(ByVal sender As Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles 页面设置.Click
        Try
            ' Settings are stored under the form's title, the same key 打印预览_Click passes to
            ' PageDoc.
            PageSetup(Text)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' A PrintDocument carrying the 页面设置 row of the form Name (sizes in mm), or the printer's
    ''' defaults when there is none. Frm工资报表 reads the same table in its 预览_Click.
    ''' </summary>
    Friend Shared Function PageDoc(ByVal Name As String) As PrintDocument
        ' Needs FrmLogin.SystemCon to be open, since the reader runs on it directly.
        Dim PDoc As New PrintDocument
        Dim Cmd As New OleDb.OleDbCommand("SELECT 横向,打印机,上,下,左,右,纸张,页宽,页高 FROM 页面设置 WHERE 所属窗体=?", FrmLogin.SystemCon)
        Cmd.Parameters.AddWithValue("所属窗体", Name)
        Dim Myreader As OleDb.OleDbDataReader = Cmd.ExecuteReader
        ' If several rows match, each overwrites the previous settings, so the last one read wins;
        ' with none, the printer defaults stay.
        While Myreader.Read
            Dim MrPrinters As New PrinterSettings
            MrPrinters.PrinterName = Myreader("打印机")
            ' The stored printer is applied only if it exists on this machine; otherwise the
            ' default printer is kept while paper and margins still apply.
            If MrPrinters.IsValid Then PDoc.PrinterSettings.PrinterName = Myreader("打印机")
            PDoc.DefaultPageSettings.Landscape = CBool(Myreader("横向"))
            ' Stored millimetres times 3.937 give hundredths of an inch, e.g. a 210 mm width
            ' becomes about 827 units.
            PDoc.DefaultPageSettings.PaperSize = New PaperSize(Myreader("纸张"), Myreader("页宽") * 3.937, Myreader("页高") * 3.937)
            PDoc.DefaultPageSettings.Margins = New Margins(Myreader("左") * 3.937, Myreader("右") * 3.937, Myreader("上") * 3.937, Myreader("下") * 3.937)
        End While
        Myreader.Close()
        Return PDoc
    End Function

    ''' <summary>
    ''' Page setup for the form Name: shows the stored setting and, on OK, replaces its 页面设置 row
    ''' (sizes in mm, as PageDoc and Frm工资报表.预览_Click read them).
    ''' </summary>
    Friend Shared Sub PageSetup(ByVal Name As String)
        ' The dialog opens on a document already carrying the stored settings, so the user edits
        ' the current values.
        Dim Psd As New PageSetupDialog
        Psd.Document = PageDoc(Name)
        If Psd.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Delete-then-insert keeps at most one row per form when this path is used.
            Dim Cmd As New OleDb.OleDbCommand("DELETE * FROM 页面设置 WHERE 所属窗体=?", FrmLogin.SystemCon)
            Cmd.Parameters.AddWithValue("所属窗体", Name)
            Cmd.ExecuteNonQuery()
            ' OleDb parameters bind by position, so the array below must follow the column order
            ' of this INSERT.
            Cmd = New OleDb.OleDbCommand("INSERT INTO 页面设置(所属窗体,横向,打印机,上,下,左,右,纸张,页宽,页高) VALUES (?,?,?,?,?,?,?,?,?,?)", FrmLogin.SystemCon)
            With Psd.PageSettings
                ' Appending "" turns a missing printer or paper name into an empty string, and
                ' dividing by 3.937 stores millimetres, e.g. a 79-unit margin is kept as about 20
                ' mm.
                For Each V As Object In New Object() {Name, .Landscape, .PrinterSettings.PrinterName & "", .Margins.Top / 3.937, .Margins.Bottom / 3.937, .Margins.Left / 3.937, .Margins.Right / 3.937, .PaperSize.PaperName & "", .PaperSize.Width / 3.937, .PaperSize.Height / 3.937}
                    Cmd.Parameters.AddWithValue("?", V)
                Next
            End With
            Cmd.ExecuteNonQuery()
        End If
    End Sub
End Class
