Imports fentalix

' The personnel analysis reports from FrmMain's 人事管理 topic bar, and their chart window Frm图表.
Public Class AnalysisTests
    ''' <summary>
    ''' Clicks the report's link on FrmMain's 人事管理 bar through ReportTests.Link and lets DoEvents
    ''' handle the click. It returns the program's default Frm人事分析表 instance, so each call sees the
    ''' same form.
    ''' </summary>
    Private Shared Function Open(ByVal Name As String) As Frm人事分析表
        ReportTests.Link(fentalix.My.MyProject.Forms.FrmMain.人事管理, Name)
        Application.DoEvents()
        Return fentalix.My.MyProject.Forms.Frm人事分析表
    End Function

    ' The count in the grid row of Dept (合计: the total row) and the column Key.
    Private Shared Function Count(ByVal A As Frm人事分析表, ByVal Dept As String, ByVal Key As String) As Object
        Dim g = A.C1FlexGrid1
        ' FindRow searches column 1 from row 0 for a full, case-insensitive match of Dept, and
        ' Cols.IndexOf finds the column by its key.
        Return g(g.FindRow(Dept, 1, 0, False, True, False), g.Cols.IndexOf(Key))
    End Function

    ' 人员结构分析: employees per department by 人员类别 with 合  计; the pie of the departments, exported.
    <Fact>
    Public Sub StructureCountsAndExportedPie()
        Gui.Run(Sub()
                    Assert.True(Gui.Login())
                    ReportTests.Staff()
                    Dim A = Open("人员结构分析")
                    ' Together these expect 财务部 to have two staff, one of them on trial, and the
                    ' whole company to have two regular staff.
                    Assert.Equal(1, Count(A, "财务部", "试用员工"))
                    Assert.Equal(2, Count(A, "财务部", "合  计"))
                    Assert.Equal(2, Count(A, "合计", "正式员工"))
                    Dim File As String = IO.Path.Combine(IO.Path.GetTempPath, IO.Path.GetRandomFileName & ".bmp")
                    Dim Slices As New List(Of Object)
                    ' The 图表 click shows Frm图表 modally, so its checks are queued with OnShow
                    ' before that click and run once the chart is on screen. OnFile is queued
                    ' before BtnSave so that the save dialog is answered.
                    Gui.OnShow(Of Frm图表)(Sub(c)
                                             Assert.Equal(C1.Win.C1Chart.Chart2DTypeEnum.Pie, c.C1Chart1.ChartGroups(0).ChartType)
                                             For Each s In c.C1Chart1.ChartGroups(0).ChartData.SeriesList
                                                 Slices.Add(s.Label & "=" & s.Y(0))
                                             Next
                                             Gui.OnFile(File)
                                             c.BtnSave.PerformClick()
                                             c.Close()
                                         End Sub)
                    A.图表.PerformClick()
                    ' The slices are sorted first so that the test does not depend on the chart's
                    ' series order; each entry reads as department=value.
                    Assert.Equal({"生产部=1", "财务部=2"}, Slices.OrderBy(Function(x) x))
                    ' A bitmap of more than 1000 bytes shows that the chart image was written, not
                    ' just that an empty file was created.
                    Assert.True(New IO.FileInfo(File).Length > 1000)
                End Sub)
    End Sub

    ' 年龄工龄分析: age bands, then length-of-service bands, of each department; the bars of the departments.
    <Fact>
    Public Sub AgeAndServiceBandsAndBars()
        Gui.Run(Sub()
                    Assert.True(Gui.Login())
                    ReportTests.Staff()
                    Open("人员结构分析")
                    Dim A = Open("年龄工龄分析")
                    Assert.Equal(1, Count(A, "财务部", "45-55岁"))
                    Assert.Equal(1, Count(A, "生产部", "35-45岁"))
                    Assert.Equal(0, Count(A, "合计", "25岁以下"))
                    ' Index 1 of 分析项目 switches the grid from age bands to length-of-service bands,
                    ' and Count reads the new columns the same way.
                    A.分析项目.SelectedIndex = 1
                    Assert.Equal(1, Count(A, "财务部", "10年以上"))
                    Assert.Equal(1, Count(A, "财务部", "1-3年"))
                    Assert.Equal(1, Count(A, "生产部", "5-10年"))
                    Dim Bars As Integer = 0
                    Gui.OnShow(Of Frm图表)(Sub(c)
                                             ' Index 1 turns the chart into bars, and Bars counts
                                             ' the series, which should be one for each of the two
                                             ' departments.
                                             c.ComboBox1.SelectedIndex = 1
                                             Assert.Equal(C1.Win.C1Chart.Chart2DTypeEnum.Bar, c.C1Chart1.ChartGroups(0).ChartType)
                                             Bars = c.C1Chart1.ChartGroups(0).ChartData.SeriesList.Count
                                             c.Close()
                                         End Sub)
                    A.图表.PerformClick()
                    Assert.Equal(2, Bars)
                End Sub)
    End Sub
End Class
