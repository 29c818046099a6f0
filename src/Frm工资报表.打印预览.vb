' Builds the print preview and print job for this salary report form. The click handler loads the
' page setup stored under the form's title and applies it to a PrintDocument. It then picks a
' PrintPage handler by report title, shows the preview and can print. Pd_PrintPage tiles the grid
' across pages, filling a page with the columns that fit before moving down to the next block of
' rows. It keeps its place between PrintPage calls in the shared fields PageNo, ColBegin, RowBegin
' and NewPage, so these must be reset before every pass over the document. Fontpreview turns a
' stored "name,size,style" string into a Font.
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports System.IO.Stream
Imports System.Data.SqlClient

Partial Public Class Frm工资报表
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Both the 预览 and 打印 buttons land here, and the name of the clicked command decides whether
    ''' the preview is shown first or the print dialog opens straight away.
    ''' </summary>
    Private Sub 预览_Click(sender As Object, e As C1.Win.C1Command.ClickEventArgs) Handles 预览.Click, 打印.Click
        Try
            Frm打印预览 = New Frm打印预览
            '设置对齐方式
            LeftAlign.Alignment = StringAlignment.Near
            LeftAlign.LineAlignment = StringAlignment.Center
            ' LineLimit makes each cell rectangle show only whole lines of text, so text that is
            ' too tall is cut at a line boundary rather than shown half-clipped.
            LeftAlign.FormatFlags = StringFormatFlags.LineLimit
            RightAlign.Alignment = StringAlignment.Far
            RightAlign.LineAlignment = StringAlignment.Center
            RightAlign.FormatFlags = StringFormatFlags.LineLimit
            CenterAlign.Alignment = StringAlignment.Center
            CenterAlign.LineAlignment = StringAlignment.Center
            CenterAlign.FormatFlags = StringFormatFlags.LineLimit

            ' The page handlers resume from these fields on every PrintPage call, so they are set
            ' to the first page and the top-left cell before the document is built.
            PageNo = 1
            ColBegin = 0
            RowBegin = 0
            Dim PDoc1 As New PrintDocument

            ' Page setup is keyed on the form's caption. If several rows match, the last one read
            ' wins; if none match, the document keeps the printer defaults.
            cmd = New OleDbCommand("SELECT 横向,打印机,上,下,左,右,纸张,页宽,页高 FROM 页面设置 where 所属窗体=?", FrmLogin.SystemCon)
            cmd.Parameters.AddWithValue("@所属窗体", Text)
            Myreader = cmd.ExecuteReader
            While Myreader.Read
                PDoc1.DefaultPageSettings.Landscape = CBool(Myreader("横向"))

                Dim MrPrinters As New PrintDocument
                ' The stored printer name is tried on a separate PrintDocument first, so an
                ' unknown name does not replace the default printer on the real document.
                MrPrinters.PrinterSettings.PrinterName = Myreader("打印机")
                If MrPrinters.PrinterSettings.IsValid Then
                    PDoc1.DefaultPageSettings.PrinterSettings.PrinterName = Myreader("打印机")
                End If
                ' Sizes are scaled by 3.937 and converted to Integer by the implicit conversion,
                ' which rounds: a stored 页宽 of 210 gives 826.77, which becomes 827.
                PDoc1.DefaultPageSettings.PaperSize = New PaperSize(Myreader("纸张"), Myreader("页宽") * 3.937, Myreader("页高") * 3.937)
                PDoc1.DefaultPageSettings.Margins = New Margins(Myreader("左") * 3.937, Myreader("右") * 3.937, Myreader("上") * 3.937, Myreader("下") * 3.937)
            End While
            Myreader.Close()

            ' Select Case True runs only the first case that is true, so 工资条 wins over the
            ' department-split check, and every other title falls back to Pd_PrintPage.
            Select Case True
                Case Text = "工资条"
                    cmd = New OleDbCommand("SELECT 列名字体,项目字体,行高,行间距 FROM 工资设置", FrmLogin.SystemCon)
                    Myreader = cmd.ExecuteReader
                    While Myreader.Read
                        ColHeaderFont = Fontpreview(Myreader("列名字体"))
                        ItemFont = Fontpreview(Myreader("项目字体"))
                        ' Row height and spacing are scaled, then halved: a stored 行高 of 10 gives
                        ' 19.685.
                        LineHeight = Myreader("行高") * 3.937 / 2
                        LineSpace = Myreader("行间距") * 3.937 / 2
                    End While
                    Myreader.Close()

                    AddHandler PDoc1.PrintPage, AddressOf GztPd_PrintPage
                Case Text = "工资发放表" And 按部门分页打印.Checked
                    ' The split handler starts from the first split row on each new document.
                    SplitRow = 0
                    AddHandler PDoc1.PrintPage, AddressOf GzFFB_Split_PrintPage
                Case Else
                    AddHandler PDoc1.PrintPage, AddressOf Pd_PrintPage
            End Select

            ' Building the preview runs the PrintPage handler over the document, which leaves the
            ' pagination fields at their end values. They are therefore reset again before
            ' printing from the preview.
            Frm打印预览.PrintPreviewControl1.Document = PDoc1
            If e.CallerLink.Command.Name = "预览" Then
                If Frm打印预览.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    PageNo = 1
                    ColBegin = 0
                    RowBegin = 0
                    Dim dialog As New PrintDialog()
                    dialog.Document = PDoc1
                    dialog.AllowSomePages = True
                    dialog.PrinterSettings.MinimumPage = 1
                    ' The page count is the text that Pd_PrintPage writes on its final page. If
                    ' that text is not a number, CInt throws and the catch shows the message.
                    dialog.PrinterSettings.MaximumPage = CInt(Frm打印预览.PageCount.Text)
                    dialog.PrinterSettings.FromPage = dialog.PrinterSettings.MinimumPage
                    dialog.PrinterSettings.ToPage = dialog.PrinterSettings.MaximumPage
                    If dialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
                        PDoc1.Print()
                    End If
                End If
            Else
                Dim dialog As New PrintDialog()
                dialog.Document = PDoc1
                If dialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    PDoc1.Print()
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Draws one page. It works out how many grid rows fit below the heading and which columns fit
    ''' across the margin width. After drawing, it updates ColBegin, RowBegin and PageNo so the next
    ''' call continues where this one stopped.
    ''' </summary>
    Private Sub Pd_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Try
            Dim ColX As Int32
            Dim Width, Height As Int32
            ' When a page range starts after the current page, the skipped pages are laid out
            ' without drawing, using the same fit rules as below, so that ColBegin and RowBegin
            ' reach the right place.
            If e.PageSettings.PrinterSettings.PrintRange = PrintRange.SomePages And e.PageSettings.PrinterSettings.FromPage > PageNo Then
                For i As Int16 = PageNo To e.PageSettings.PrinterSettings.FromPage - 1
                    Width = 0 : Height = 0
                    ' 140 units are kept for the heading and footer. With a margin height of 1000
                    ' and a row size of 20, (1000 - 140) / 20 gives 43 rows, including the
                    ' repeated header row.
                    If C1FlexGrid1.Rows.Count - RowBegin <= (e.MarginBounds.Height - 140) / C1FlexGrid1.Rows.DefaultSize Then
                        Height = C1FlexGrid1.Rows.Count - RowBegin
                    Else
                        Height = (e.MarginBounds.Height - 140) / C1FlexGrid1.Rows.DefaultSize
                    End If
                    For ColX = ColBegin To C1FlexGrid1.Cols.Count - 1
                        If C1FlexGrid1.Cols(ColX).WidthDisplay > 0 Then
                            ' Column widths are divided by 0.96 before the fit test: a 96-wide
                            ' column takes 100 units on the page.
                            If Width + (C1FlexGrid1.Cols(ColX).WidthDisplay / 0.96) <= e.MarginBounds.Width Then
                                Width = Width + C1FlexGrid1.Cols(ColX).WidthDisplay / 0.96
                            Else
                                ColBegin = ColX
                                Exit For
                            End If
                        End If
                        If ColX = C1FlexGrid1.Cols.Count - 1 And RowBegin + Height < C1FlexGrid1.Rows.Count Then '一页容不下，分页
                            ColBegin = 0
                            ' Row 0 is the header and is redrawn on every page, so a page draws
                            ' Height - 1 data rows. With Height 43 and RowBegin 0, rows 1 to 42
                            ' print and the next page starts after RowBegin 42, at row 43.
                            RowBegin = RowBegin + (Height - 1)
                        End If
                    Next
                    PageNo += 1
                Next
            End If

            e.Graphics.DrawString(Text, New Font("黑体", 18, FontStyle.Bold), Brushes.Black, New Rectangle(e.PageSettings.Margins.Left, e.PageSettings.Margins.Top, e.MarginBounds.Width, 30), CenterAlign)
            Select Case Text
                Case "职员台账"
                    ' The Replace drops the " 至 end" part when the end month equals the start
                    ' month, so a single month is shown only once.
                    e.Graphics.DrawString("月份： " & 工资报表_起始月份.Text & (" 至 " & 工资报表_终止月份.Text).Replace(" 至 " & 工资报表_起始月份.Text, ""), New Font("宋体", 9, FontStyle.Regular), Brushes.Black, New Rectangle(e.PageSettings.Margins.Left, e.PageSettings.Margins.Top + 30, e.MarginBounds.Width, 20), CenterAlign)
                    ' The 职员台账 header names the person in the selected row RowSel of DvTable.
                    e.Graphics.DrawString("职员姓名：" & DvTable.Rows(RowSel).Item("职员姓名").ToString(), New Font("宋体", 9, FontStyle.Regular), Brushes.Black, New Rectangle(e.PageSettings.Margins.Left, e.PageSettings.Margins.Top + 50, e.MarginBounds.Width, 20), LeftAlign)
                    e.Graphics.DrawString("部门：" & DvTable.Rows(RowSel).Item("部门").ToString(), New Font("宋体", 9, FontStyle.Regular), Brushes.Black, New Rectangle(e.PageSettings.Margins.Left, e.PageSettings.Margins.Top + 50, e.MarginBounds.Width, 20), CenterAlign)
                Case Else
                    e.Graphics.DrawString("月份：" & 工资报表_起始月份.Text & (" 至 " & 工资报表_终止月份.Text).Replace(" 至 " & 工资报表_起始月份.Text, ""), New Font("宋体", 9, FontStyle.Regular), Brushes.Black, New Rectangle(e.PageSettings.Margins.Left, e.PageSettings.Margins.Top + 30, e.MarginBounds.Width, 20), CenterAlign)
                    e.Graphics.DrawString("单位名称：" & FrmMdi.单位名称.Text, New Font("宋体", 9, FontStyle.Regular), Brushes.Black, New Rectangle(e.PageSettings.Margins.Left, e.PageSettings.Margins.Top + 50, e.MarginBounds.Width, 20), LeftAlign)
            End Select

            e.Graphics.DrawString("第 " & PageNo.ToString & " 页", New Font("宋体", 9, FontStyle.Regular), Brushes.Black, New Rectangle(e.PageSettings.Margins.Left, e.PageSettings.Margins.Top + 50, e.MarginBounds.Width, 20), RightAlign)

            Width = 0 : Height = 0

            ' The data rows go down the page first only after the last column has been placed, so
            ' a wide grid prints its column bands across pages before moving to the next block of
            ' rows.
            If C1FlexGrid1.Rows.Count - RowBegin <= (e.MarginBounds.Height - 140) / C1FlexGrid1.Rows.DefaultSize Then
                Height = C1FlexGrid1.Rows.Count - RowBegin
            Else
                Height = (e.MarginBounds.Height - 140) / C1FlexGrid1.Rows.DefaultSize
            End If
            Dim CellFont As New Font("宋体", 9, FontStyle.Regular)
            '打印列名
            Dim Col, HRow As Int32
            For Col = ColBegin To C1FlexGrid1.Cols.Count - 1
                If C1FlexGrid1.Cols(Col).WidthDisplay > 0 Then
                    If Width + (C1FlexGrid1.Cols(Col).WidthDisplay / 0.96) <= e.MarginBounds.Width Then
                        '打印初始行数据
                        e.Graphics.DrawString(C1FlexGrid1.GetDataDisplay(0, Col), CellFont, Brushes.Black, New Rectangle(Width + e.PageSettings.Margins.Left + 2, e.PageSettings.Margins.Top + 70, C1FlexGrid1.Cols(Col).WidthDisplay / 0.96, C1FlexGrid1.Rows.DefaultSize), CenterAlign)
                        e.Graphics.DrawRectangle(LinePen, New Rectangle(Width + e.PageSettings.Margins.Left + 2, e.PageSettings.Margins.Top + 70, C1FlexGrid1.Cols(Col).WidthDisplay / 0.96, C1FlexGrid1.Rows.DefaultSize))
                        For HRow = 1 To Height - 1
                            Dim RecR As New Rectangle
                            RecR = New Rectangle(Width + e.PageSettings.Margins.Left + 2, HRow * C1FlexGrid1.Rows.DefaultSize + e.PageSettings.Margins.Top + 70, C1FlexGrid1.Cols(Col).WidthDisplay / 0.96, C1FlexGrid1.Rows.DefaultSize)

                            ' Text is drawn only for left, right and center-center alignment;
                            ' cells with any other alignment get just their border.
                            Select Case C1FlexGrid1.GetCellStyleDisplay(HRow + RowBegin, Col).TextAlign '定义单元格对齐风格
                                Case C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter
                                    e.Graphics.DrawString(C1FlexGrid1.GetDataDisplay(HRow + RowBegin, Col), CellFont, Brushes.Black, RecR, LeftAlign)
                                Case C1.Win.C1FlexGrid.TextAlignEnum.RightCenter
                                    e.Graphics.DrawString(C1FlexGrid1.GetDataDisplay(HRow + RowBegin, Col), CellFont, Brushes.Black, RecR, RightAlign)
                                Case C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter '居中
                                    ' Boolean columns print a check mark for True and leave False
                                    ' cells blank.
                                    If C1FlexGrid1.Cols(Col).DataType Is GetType(System.Boolean) And C1FlexGrid1.GetDataDisplay(HRow + RowBegin, Col) = "True" Then
                                        e.Graphics.DrawString("√", CellFont, Brushes.Black, RecR, CenterAlign)
                                    ElseIf C1FlexGrid1.Cols(Col).DataType Is GetType(System.Boolean) And C1FlexGrid1.GetDataDisplay(HRow + RowBegin, Col) = "False" Then
                                    Else
                                        e.Graphics.DrawString(C1FlexGrid1.GetDataDisplay(HRow + RowBegin, Col), CellFont, Brushes.Black, RecR, CenterAlign)
                                    End If
                            End Select
                            e.Graphics.DrawRectangle(LinePen, RecR)
                        Next
                        Width = Width + (C1FlexGrid1.Cols(Col).WidthDisplay / 0.96)
                    Else
                        ColBegin = Col
                        ' A column that does not fit starts the next page's column band and flags
                        ' that another page is needed.
                        NewPage = True
                        Exit For
                    End If
                End If
                If Col = C1FlexGrid1.Cols.Count - 1 And RowBegin + Height < C1FlexGrid1.Rows.Count Then '一页容不下，分页
                    ColBegin = 0
                    RowBegin = RowBegin + (Height - 1)
                    NewPage = True
                End If
            Next
            CellFont.Dispose()
            ' The outer frame starts 2 units above the header row and is 4 units larger than the
            ' drawn cells, so it encloses all the cell borders.
            e.Graphics.DrawRectangle(LinePen, New Rectangle(e.PageSettings.Margins.Left, e.PageSettings.Margins.Top + 68, Width + 4, Height * C1FlexGrid1.Rows.DefaultSize + 4))

            ' The footer sits directly below the last drawn row, so its height on the page follows
            ' the number of rows on that page.
            e.Graphics.DrawString("打印日期：" & Date.Today.ToShortDateString, New Font("宋体", 9, FontStyle.Regular), Brushes.Black, New Rectangle(e.PageSettings.Margins.Left, e.PageSettings.Margins.Top + Height * C1FlexGrid1.Rows.DefaultSize + 70, e.MarginBounds.Width, 30), LeftAlign)
            '打印底部signature
            e.Graphics.DrawString("操作员：" & FrmMdi.操作员.Text, New Font("宋体", 9, FontStyle.Regular), Brushes.Black, New Rectangle(e.PageSettings.Margins.Left, e.PageSettings.Margins.Top + Height * C1FlexGrid1.Rows.DefaultSize + 70, e.MarginBounds.Width, 30), CenterAlign)
            e.Graphics.DrawString("【萨博软件】", New Font("宋体", 9, FontStyle.Regular), Brushes.Black, New Rectangle(e.PageSettings.Margins.Left, e.PageSettings.Margins.Top + Height * C1FlexGrid1.Rows.DefaultSize + 70, e.MarginBounds.Width, 30), RightAlign)
            '判断，分页
            Select Case True
                ' With no further page flagged, this is the last page. Its number is stored as the
                ' page count that the print dialog uses as the highest page.
                Case Not NewPage
                    Frm打印预览.PageCount.Text = CStr(PageNo)
                    e.HasMorePages = False
                ' When printing a page range, the job stops once the page number reaches ToPage,
                ' even if more of the grid remains.
                Case e.PageSettings.PrinterSettings.PrintRange = PrintRange.SomePages And e.PageSettings.PrinterSettings.ToPage <= PageNo
                    NewPage = False
                    Frm打印预览.PageCount.Text = CStr(PageNo)
                    e.HasMorePages = False
                Case NewPage
                    NewPage = False
                    e.HasMorePages = True
                    PageNo = PageNo + 1
            End Select
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Expects "name,size,style" with the style in Chinese. An unknown style leaves the FontStyle
    ''' at its zero value, Regular. A malformed string shows the error and returns Nothing.
    ''' </summary>
    Private Function Fontpreview(ByVal a As String) As Font
        Dim fnt As Font, Fntsle As FontStyle
        Try
            Dim bb() As String = a.Split(",")
            Select Case bb(2)
                Case "常规"
                    Fntsle = FontStyle.Regular
                Case "斜体"
                    Fntsle = FontStyle.Italic
                Case "粗体"
                    Fntsle = FontStyle.Bold
                Case "粗斜体"
                    Fntsle = FontStyle.Bold Or FontStyle.Italic
            End Select
            fnt = New Font(bb(0), CSng(bb(1)), Fntsle)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Return fnt
    End Function
    ''' <summary>
    ''' Maps FontStyle names to the Chinese style words that Fontpreview reads. Any other input
    ''' returns Nothing.
    ''' </summary>
    Private Function Fntstyle(ByVal a As String) As String
        Try
            Select Case a
                Case "Regular"
                    Fntstyle = "常规"
                Case "Italic"
                    Fntstyle = "斜体"
                Case "Bold"
                    Fntstyle = "粗体"
                Case "Bold, Italic"
                    Fntstyle = "粗斜体"
            End Select
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Function
End Class
