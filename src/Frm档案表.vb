Imports System.Data.OleDb
Imports System.Drawing.Printing
''' <summary>
''' Employee file sheet, opened from Frm个人信息 (生成职员档案表). The caller puts its ten detail grids
''' (one per tab) into F; Load lays out the employee's basic data, read from the row selected in
''' Frm人事报表, and every grid's rows as one text sheet, which 打印 previews and prints.
''' </summary>
Public Class Frm档案表
    ''' <summary>
    ''' Slots 0 to 9; Load skips any slot left as Nothing, so a caller may fill fewer than ten.
    ''' </summary>
    Public F(9) As C1.Win.C1FlexGrid.C1FlexGrid
    Dim Cmd As OleDbCommand
    Dim Myreader As OleDbDataReader
    ''' <summary>
    ''' Filled by Load and read by Pd_PrintPage, so printing relies on Load having built the sheet
    ''' first.
    ''' </summary>
    Dim Lines() As String
    ''' <summary>
    ''' PrintLine and PageNo carry the position from one PrintPage call to the next; Pd_BeginPrint
    ''' resets them at the start of each run.
    ''' </summary>
    Dim PrintLine As Integer
    Dim PageNo As Integer
    ''' <summary>
    ''' Kept as a field so Pd_PrintPage can write the page count into the dialog's PageCount box.
    ''' </summary>
    Dim Frm打印预览 As Frm打印预览
    ' Tab stops in pixels for the screen and in hundredths of an inch for the page.
    Const TabWidth As Integer = 120

    Private Sub Frm档案表_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim Sheet As New System.Text.StringBuilder
            Sheet.Append("职员档案表" & vbLf & vbLf & "【基本信息】" & vbLf)
            ' Grid row 0 holds the captions, so grid row n is Dv1 row n - 1; with only the caption
            ' row selected the index is -1, which throws and is caught below.
            Dim Row As DataRowView = Frm人事报表.Dv1(Frm人事报表.C1FlexGrid1.Row - 1)
            Dim Items As New List(Of String)
            Cmd = New OleDbCommand("SELECT 列名 FROM 列属性 WHERE 所属窗体=? ORDER BY 排序", FrmLogin.SystemCon)
            Cmd.Parameters.AddWithValue("所属窗体", "人事档案")
            Myreader = Cmd.ExecuteReader
            While Myreader.Read
                Dim Name As String = Myreader("列名").ToString
                ' Columns listed in 列属性 but missing from the view are skipped, and Byte() values
                ' are left out.
                If Row.Row.Table.Columns.Contains(Name) Then
                    If Not TypeOf Row(Name) Is Byte() Then Items.Add(Name & "：" & ShowValue(Row(Name)))
                End If
            End While
            Myreader.Close()
            ' Three fields a line.
            For i As Integer = 0 To Items.Count - 1
                ' Example: with 7 items, i = 2, 5 and 6 end a line and the rest are followed by a
                ' tab, giving lines of 3, 3 and 1 fields.
                Sheet.Append(Items(i) & IIf(i Mod 3 = 2 Or i = Items.Count - 1, vbLf, vbTab))
            Next
            If Row.Row.Table.Columns.Contains("职员姓名") Then Me.Text = "职员档案表 - " & ShowValue(Row("职员姓名"))

            For i As Integer = 0 To F.Length - 1
                Dim Grid As C1.Win.C1FlexGrid.C1FlexGrid = F(i)
                If IsNothing(Grid) Then Continue For
                Sheet.Append(vbLf & "【" & If(TypeOf Grid.Parent Is TabPage, Grid.Parent.Text, Grid.Name) & "】" & vbLf)
                ' Row 0 gives the captions; hidden columns (IDs) are left out.
                For r As Integer = 0 To Grid.Rows.Count - 1
                    Dim Cells As New List(Of String)
                    For c As Integer = 0 To Grid.Cols.Count - 1
                        If Grid.Cols(c).Visible Then Cells.Add(Grid.GetDataDisplay(r, c))
                    Next
                    Sheet.Append(String.Join(vbTab, Cells.ToArray()) & vbLf)
                Next
                ' A grid with only its caption row gets this note under the captions.
                If Grid.Rows.Count <= 1 Then Sheet.Append("（无记录）" & vbLf)
            Next
            RichTextBox1.Text = Sheet.ToString
            ' The sheet ends with a line feed, so the last element is an empty string and prints
            ' as one blank line.
            Lines = Sheet.ToString.Split(vbLf)
            Try
                RichTextBox1.SelectAll()
                RichTextBox1.SelectionTabs = New Integer() {TabWidth, TabWidth * 2, TabWidth * 3, TabWidth * 4, TabWidth * 5, TabWidth * 6, TabWidth * 7, TabWidth * 8}
                RichTextBox1.Select(0, 0)
            Catch
                ' Tab stops are only for looks.
            End Try
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Nothing and DBNull give an empty string, dates give yyyy-MM-dd, and booleans give 是 or 否.
    ''' </summary>
    Private Function ShowValue(ByVal v As Object) As String
        Select Case True
            Case IsNothing(v), IsDBNull(v)
                Return ""
            Case TypeOf v Is Date
                Return Format(CDate(v), "yyyy-MM-dd")
            Case TypeOf v Is Boolean
                Return IIf(CBool(v), "是", "否")
            Case Else
                Return v.ToString
        End Select
    End Function

    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        Try
            Dim PDoc1 As New PrintDocument
            AddHandler PDoc1.BeginPrint, AddressOf Pd_BeginPrint
            AddHandler PDoc1.PrintPage, AddressOf Pd_PrintPage
            Frm打印预览 = New Frm打印预览
            Frm打印预览.PrintPreviewControl1.Document = PDoc1
            If Frm打印预览.ShowDialog() = DialogResult.OK Then
                Dim dialog As New PrintDialog()
                dialog.Document = PDoc1
                If dialog.ShowDialog() = DialogResult.OK Then PDoc1.Print()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Pd_BeginPrint(ByVal sender As Object, ByVal e As PrintEventArgs)
        PrintLine = 0
        PageNo = 1
    End Sub

    Private Sub Pd_PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs)
        Dim Fnt As Font = RichTextBox1.Font
        Dim LineHeight As Single = Fnt.GetHeight(e.Graphics)
        Dim Sf As New StringFormat
        Sf.FormatFlags = StringFormatFlags.NoWrap
        Sf.SetTabStops(0, New Single() {TabWidth})
        Dim y As Single = e.MarginBounds.Top
        While PrintLine < Lines.Length
            ' A page ends only if the next line would cross the bottom margin and the page already
            ' holds a line, so a line taller than the printable area still prints alone instead of
            ' repeating forever.
            If y + LineHeight > e.MarginBounds.Bottom And y > e.MarginBounds.Top Then
                PageNo += 1
                e.HasMorePages = True
                Exit Sub
            End If
            e.Graphics.DrawString(Lines(PrintLine), Fnt, Brushes.Black, New RectangleF(e.MarginBounds.Left, y, e.MarginBounds.Width, LineHeight), Sf)
            y += LineHeight
            PrintLine += 1
        End While
        ' Example: 130 lines at 60 a page fill pages of 60, 60 and 10, so PageNo ends at 3 and the
        ' preview's page range becomes 1 to 3.
        Frm打印预览.PageCount.Text = PageNo.ToString
        e.HasMorePages = False
    End Sub
End Class
