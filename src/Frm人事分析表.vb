Imports System.Data.OleDb
Imports C1.Win.C1FlexGrid
''' <summary>
''' Personnel analysis: employees of 人事档案 counted per department, by a personnel field (人员结构分析,
''' with the "合  计" column) or by age / length-of-service bands (年龄工龄分析); the last row holds the
''' totals. 图表 opens Frm图表 on this grid.
''' </summary>
Public Class Frm人事分析表
    Dim Cmd As OleDbCommand
    ''' <summary>
    ''' Cmd and Myreader are shared by every refresh, and the reader is closed before the next query
    ''' can run on the shared FrmLogin.SystemCon.
    ''' </summary>
    Dim Myreader As OleDbDataReader

    ' The title picks the analysis; the default instance may get a new title while open.
    Private Sub Frm人事分析表_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.TextChanged
        Try
            分析项目.Items.Clear()
            If Me.Text = "年龄工龄分析" Then
                分析项目.Items.AddRange(New Object() {"年龄", "工龄"})
            Else
                分析项目.Items.AddRange(New Object() {"人员类别", "性别", "学历", "岗位", "婚姻状况", "政治面貌", "民族"})
            End If
            分析项目.SelectedIndex = 0
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ' The band of a date: age from 出生年月, length of service from 入职日期.
    Private Function Band(ByVal D As Object, ByVal Limits() As Integer, ByVal Unit As String) As String
        If IsDBNull(D) Then Return "未填"
        ' DateDiff counts year boundaries crossed. For a birthday in June seen in March, 24
        ' boundaries give Y = 24, AddYears(24) still lies ahead, so Y drops to 23.
        Dim Y As Integer = DateDiff(DateInterval.Year, CDate(D), Date.Today)
        If CDate(D).AddYears(Y) > Date.Today Then Y -= 1
        ' Bands include their lower limit. With limits 25, 35, 45, 55: Y = 20 gives 25岁以下, Y = 25
        ' or 30 gives 25-35岁, and Y = 60 falls through to 55岁以上.
        For i As Integer = 0 To Limits.Length - 1
            If Y < Limits(i) Then Return If(i = 0, Limits(i) & Unit & "以下", Limits(i - 1) & "-" & Limits(i) & Unit)
        Next
        Return Limits(Limits.Length - 1) & Unit & "以上"
    End Function

    Private Sub AddFlex() Handles 分析项目.SelectedIndexChanged, 刷新.Click
        Try
            Dim Keys As New List(Of String), Depts As New List(Of String)
            Dim Count As New Dictionary(Of String, Integer)
            ' For the personnel-field analyses Limits and Unit are built but never used.
            Dim Limits() As Integer = If(分析项目.Text = "年龄", New Integer() {25, 35, 45, 55}, New Integer() {1, 3, 5, 10})
            Dim Unit As String = If(分析项目.Text = "年龄", "岁", "年")
            If Me.Text = "年龄工龄分析" Then
                ' The bands are put in first so every band gets a column, in ascending order, even
                ' with no employees; 未填 can only follow after them.
                Keys.Add(Limits(0) & Unit & "以下")
                For i As Integer = 1 To Limits.Length - 1
                    Keys.Add(Limits(i - 1) & "-" & Limits(i) & Unit)
                Next
                Keys.Add(Limits(Limits.Length - 1) & Unit & "以上")
                Cmd = New OleDbCommand("SELECT 部门," & If(分析项目.Text = "年龄", "出生年月", "入职日期") & " AS 项目 FROM 人事档案 ORDER BY 部门", FrmLogin.SystemCon)
            Else
                ' The selected item text becomes the column name, so every item in 分析项目 must match
                ' a field of 人事档案.
                Cmd = New OleDbCommand("SELECT 部门,[" & 分析项目.Text & "] AS 项目 FROM 人事档案 ORDER BY 部门", FrmLogin.SystemCon)
            End If
            Myreader = Cmd.ExecuteReader
            While Myreader.Read
                ' Employees without a department are counted under an empty department name.
                Dim Dept As String = IIf(IsDBNull(Myreader("部门")), "", Myreader("部门"))
                Dim Key As String
                If Me.Text = "年龄工龄分析" Then
                    Key = Band(Myreader("项目"), Limits, Unit)
                Else
                    ' OrElse keeps the empty-string comparison from running on a DBNull value.
                    Key = IIf(IsDBNull(Myreader("项目")) OrElse Myreader("项目") = "", "未填", Myreader("项目"))
                End If
                If Not Depts.Contains(Dept) Then Depts.Add(Dept)
                If Not Keys.Contains(Key) Then Keys.Add(Key)
                ' Department and key are joined with a tab into one dictionary key, and the count
                ' starts at 0 for a pair not seen before.
                Count(Dept & vbTab & Key) = If(Count.ContainsKey(Dept & vbTab & Key), Count(Dept & vbTab & Key), 0) + 1
            End While
            Myreader.Close()
            If Me.Text <> "年龄工龄分析" Then Keys.Add("合  计")
            ' Cutting to the header row first drops the previous analysis's rows before the
            ' columns are rebuilt.
            C1FlexGrid1.Rows.Count = 1
            C1FlexGrid1.Cols.Count = Keys.Count + 1
            C1FlexGrid1.Cols(0).Name = "部门"
            C1FlexGrid1.Cols(0).Caption = "部门"
            For c As Integer = 1 To Keys.Count
                C1FlexGrid1.Cols(c).Name = Keys(c - 1)
                C1FlexGrid1.Cols(c).Caption = Keys(c - 1)
                C1FlexGrid1.Cols(c).DataType = GetType(Integer)
            Next
            Depts.Add("合计")
            C1FlexGrid1.Rows.Count = Depts.Count + 1
            For r As Integer = 1 To Depts.Count
                C1FlexGrid1(r, 0) = Depts(r - 1)
                For c As Integer = 1 To Keys.Count
                    ' The totals row sums rows 1 to r-1 of each column, so it must be filled after
                    ' them. Under 合  计 this yields the grand total.
                    If r = Depts.Count Then
                        C1FlexGrid1(r, c) = C1FlexGrid1.Aggregate(AggregateEnum.Sum, 1, c, r - 1, c, AggregateFlags.None)
                    ElseIf Keys(c - 1) = "合  计" Then
                        C1FlexGrid1(r, c) = C1FlexGrid1.Aggregate(AggregateEnum.Sum, r, 1, r, c - 1, AggregateFlags.None)
                    Else
                        ' Department and key pairs with no employees show 0.
                        C1FlexGrid1(r, c) = If(Count.ContainsKey(Depts(r - 1) & vbTab & Keys(c - 1)), Count(Depts(r - 1) & vbTab & Keys(c - 1)), 0)
                    End If
                Next
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 图表_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 图表.Click
        Try
            Dim f As New Frm图表
            f.Text = Me.Text
            ' Frm图表 receives the grid itself, not a copy of its data.
            f.Flex = C1FlexGrid1
            f.ShowDialog()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub 关闭_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 关闭.Click
        Me.Close()
    End Sub
End Class
