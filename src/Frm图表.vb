' Draws the contents of the Flex grid in C1Chart1 as a pie chart, a vertical bar chart or a
' horizontal bar chart, and can save the chart as a bitmap. The form's title decides how the grid
' is read, and ComboBox1 decides the chart kind. Every change of selection clears the chart and
' rebuilds it from the grid as it is at that moment. Loading the form selects the first chart
' kind, which normally raises the selection handler and draws the first chart. The save button
' writes whatever the chart currently shows to a file.
Imports C1.Win.C1FlexGrid   '导入必要的命名空间类
Imports C1.Win.C1Command    '导入必要的命名空间类
Imports C1.Win.C1Input      '导入必要的命名空间类
Imports System.Windows.Forms.TextBox
Imports System.Drawing.Color

Public Class Frm图表

    ''' <summary>
    ''' Setting the index to 0 raises ComboBox1.SelectedIndexChanged when the index was not already
    ''' 0, so a chart appears without any user action.
    ''' </summary>
    Private Sub Frm图表_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.ComboBox1.SelectedIndex = 0      '缺省为第一个
        Catch ex As Exception
            ' If the combo box has no items, setting index 0 throws and the message is shown
            ' instead of a chart.
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Despite its name, this handles SelectedIndexChanged. It branches on the form title first,
    ''' then on the chart kind; a title or chart text that matches no case leaves the chart empty
    ''' after the clears.
    ''' </summary>
    Private Sub ComboBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        Try
            ' Series, point labels and axis value labels are rebuilt on every selection, so the
            ' series indices below start at 0.
            Me.C1Chart1.ChartGroups(0).ChartData.SeriesList.Clear()
            Me.C1Chart1.ChartLabels.LabelsCollection.Clear()
            Me.C1Chart1.ChartArea.AxisX.ValueLabels.Clear()
            Select Case Me.Text
                Case "人员结构分析"
                    Select Case Me.ComboBox1.Text
                        Case "饼图"
                            Me.C1Chart1.ChartGroups(0).ChartType = C1.Win.C1Chart.Chart2DTypeEnum.Pie
                            Dim I As Int16
                            ' Each body row becomes its own series with a single point, so the pie
                            ' gets one slice per row. Row 0 is the header and the last row is
                            ' skipped; for example, with Rows.Count = 6, rows 1 to 4 become series
                            ' 0 to 3.
                            For I = 1 To Flex.Rows.Count - 2
                                Me.C1Chart1.ChartGroups(0).ChartData.SeriesList.AddNewSeries()
                                Me.C1Chart1.ChartGroups(0).ChartData.SeriesList(I - 1).PointData.Length = 1
                                ' The slice value is found by the column name 合  计 rather than by
                                ' a fixed position, so column order does not matter here.
                                Me.C1Chart1.ChartGroups(0).ChartData.SeriesList(I - 1).Y(0) = Flex.GetData(I, Flex.Cols.IndexOf("合  计"))

                                ' The row's first-column text becomes the legend entry for that
                                ' slice.
                                Me.C1Chart1.ChartGroups(0).ChartData.SeriesList(I - 1).Label = Flex.GetDataDisplay(I, 0)
                                '在系列点上添加标签
                                Dim lbl As C1.Win.C1Chart.Label
                                ' Each slice gets one label, attached by series index and point 0,
                                ' which shows the same total as display text and is placed 10
                                ' toward the east of the point.
                                lbl = Me.C1Chart1.ChartLabels.LabelsCollection.AddNewLabel()
                                ' 设置lbl的属性.
                                lbl.AttachMethod = C1.Win.C1Chart.AttachMethodEnum.DataIndex
                                ' 设置lbl所依附的系列和点
                                lbl.AttachMethodData.SeriesIndex = I - 1
                                lbl.AttachMethodData.GroupIndex = 0
                                lbl.AttachMethodData.PointIndex = 0
                                ' 设置标签的文字
                                lbl.Text = Flex.GetDataDisplay(I, Flex.Cols.IndexOf("合  计"))
                                lbl.Compass = C1.Win.C1Chart.LabelCompassEnum.East
                                lbl.Offset = 10
                                lbl.Visible = True
                            Next I
                        Case "柱形图", "条形图"
                            Me.C1Chart1.ChartGroups(0).ChartType = C1.Win.C1Chart.Chart2DTypeEnum.Bar
                            ' Both kinds use the Bar type. Inverted swaps the axes, so 条形图 draws
                            ' horizontal bars and 柱形图 draws vertical ones.
                            If Me.ComboBox1.Text = "柱形图" Then
                                Me.C1Chart1.ChartArea.Inverted = False
                            Else
                                Me.C1Chart1.ChartArea.Inverted = True
                            End If
                            Dim II, JJ As Int16
                            For II = 1 To Me.Flex.Rows.Count - 2
                                Me.C1Chart1.ChartGroups(0).ChartData.SeriesList.AddNewSeries()
                                Me.C1Chart1.ChartGroups(0).ChartData.SeriesList(II - 1).PointData.Length = 1
                                Me.C1Chart1.ChartGroups(0).ChartData.SeriesList(II - 1).Label = Flex.GetDataDisplay(II, 0)

                                ' The arrays are sized Cols.Count - 1 while only points 1 to
                                ' Cols.Count - 2 are filled, so the last grid column is not
                                ' plotted and index 0 is not written here. With Cols.Count = 5,
                                ' the arrays hold 4 entries and columns 1, 2, 3 land at X = 1, 2,
                                ' 3.
                                Me.C1Chart1.ChartGroups(0).ChartData.SeriesList(II - 1).X.Length = Me.Flex.Cols.Count - 1
                                Me.C1Chart1.ChartGroups(0).ChartData.SeriesList(II - 1).Y.Length = Me.Flex.Cols.Count - 1
                                For JJ = 1 To Me.Flex.Cols.Count - 2
                                    Me.C1Chart1.ChartGroups(0).ChartData.SeriesList(II - 1).X(JJ) = JJ
                                    ' A cell whose displayed text is not numeric, such as a blank,
                                    ' is plotted as 0 instead of its raw value.
                                    If Not IsNumeric(Flex.GetDataDisplay(II, JJ)) Then
                                        Me.C1Chart1.ChartGroups(0).ChartData.SeriesList(II - 1).Y(JJ) = 0
                                    Else
                                        Me.C1Chart1.ChartGroups(0).ChartData.SeriesList(II - 1).Y(JJ) = Flex.GetData(II, JJ)
                                    End If
                                Next JJ
                            Next II
                            ' The X axis shows column captions at the positions used above instead
                            ' of numbers. Max = Cols.Count - 1 leaves one step after the last bar;
                            ' with Cols.Count = 5 the last bar is at 3 and the axis ends at 4.
                            Me.C1Chart1.ChartArea.AxisX.AnnoMethod = C1.Win.C1Chart.AnnotationMethodEnum.ValueLabels
                            Me.C1Chart1.ChartArea.AxisX.Max = Flex.Cols.Count - 1
                            Dim III As Int16
                            For III = 1 To Flex.Cols.Count - 2
                                Dim ValueLabel1 As New C1.Win.C1Chart.ValueLabel()
                                ValueLabel1.NumericValue = III
                                ValueLabel1.Text = Flex.Cols(III).Caption
                                Me.C1Chart1.ChartArea.AxisX.ValueLabels.Add(ValueLabel1)
                            Next III

                    End Select
                Case "年龄工龄分析"
                    Select Case Me.ComboBox1.Text
                        Case "饼图"
                            Me.C1Chart1.ChartGroups(0).ChartType = C1.Win.C1Chart.Chart2DTypeEnum.Pie
                            Dim I As Int16
                            ' In this layout each data column becomes a slice, with its value
                            ' taken from the last grid row and its legend from the header row.
                            ' Every column from 1 to the last is included, unlike the row-based
                            ' pie above.
                            For I = 1 To Flex.Cols.Count - 1
                                Me.C1Chart1.ChartGroups(0).ChartData.SeriesList.AddNewSeries()
                                Me.C1Chart1.ChartGroups(0).ChartData.SeriesList(I - 1).PointData.Length = 1
                                Me.C1Chart1.ChartGroups(0).ChartData.SeriesList(I - 1).Y(0) = Flex.GetData(Flex.Rows.Count - 1, I)

                                Me.C1Chart1.ChartGroups(0).ChartData.SeriesList(I - 1).Label = Flex.GetDataDisplay(0, I)
                                '在系列点上添加标签
                                Dim lbl As C1.Win.C1Chart.Label
                                lbl = Me.C1Chart1.ChartLabels.LabelsCollection.AddNewLabel()
                                ' 设置lbl的属性.
                                lbl.AttachMethod = C1.Win.C1Chart.AttachMethodEnum.DataIndex
                                ' 设置lbl所依附的系列和点
                                lbl.AttachMethodData.SeriesIndex = I - 1
                                lbl.AttachMethodData.GroupIndex = 0
                                lbl.AttachMethodData.PointIndex = 0
                                ' 设置标签的文字
                                lbl.Text = Flex.GetDataDisplay(Flex.Rows.Count - 1, I)
                                lbl.Compass = C1.Win.C1Chart.LabelCompassEnum.East
                                lbl.Offset = 10
                                lbl.Visible = True
                            Next I

                        Case "柱形图", "条形图"
                            Me.C1Chart1.ChartGroups(0).ChartType = C1.Win.C1Chart.Chart2DTypeEnum.Bar
                            If Me.ComboBox1.Text = "柱形图" Then
                                Me.C1Chart1.ChartArea.Inverted = False
                            Else
                                Me.C1Chart1.ChartArea.Inverted = True
                            End If
                            Dim II, JJ As Int16
                            ' The last grid row, which supplies the pie values, is left out of the
                            ' bars.
                            For II = 1 To Me.Flex.Rows.Count - 2
                                Me.C1Chart1.ChartGroups(0).ChartData.SeriesList.AddNewSeries()
                                Me.C1Chart1.ChartGroups(0).ChartData.SeriesList(II - 1).PointData.Length = 1
                                Me.C1Chart1.ChartGroups(0).ChartData.SeriesList(II - 1).Label = Flex.GetDataDisplay(II, 0)

                                ' Unlike the structure layout, the arrays are sized Cols.Count and
                                ' points 1 to Cols.Count - 1 are filled, so the last column is
                                ' plotted too. With Cols.Count = 5, X runs from 1 to 4 and Max is
                                ' 5.
                                Me.C1Chart1.ChartGroups(0).ChartData.SeriesList(II - 1).X.Length = Me.Flex.Cols.Count
                                Me.C1Chart1.ChartGroups(0).ChartData.SeriesList(II - 1).Y.Length = Me.Flex.Cols.Count
                                For JJ = 1 To Me.Flex.Cols.Count - 1
                                    Me.C1Chart1.ChartGroups(0).ChartData.SeriesList(II - 1).X(JJ) = JJ
                                    If Not IsNumeric(Flex.GetDataDisplay(II, JJ)) Then
                                        Me.C1Chart1.ChartGroups(0).ChartData.SeriesList(II - 1).Y(JJ) = 0
                                    Else
                                        Me.C1Chart1.ChartGroups(0).ChartData.SeriesList(II - 1).Y(JJ) = Flex.GetData(II, JJ)
                                    End If
                                Next JJ
                            Next II
                            Me.C1Chart1.ChartArea.AxisX.AnnoMethod = C1.Win.C1Chart.AnnotationMethodEnum.ValueLabels
                            Me.C1Chart1.ChartArea.AxisX.Max = Flex.Cols.Count
                            Dim III As Int16
                            For III = 1 To Flex.Cols.Count - 1
                                Dim ValueLabel1 As New C1.Win.C1Chart.ValueLabel()
                                ValueLabel1.NumericValue = III
                                ValueLabel1.Text = Flex.Cols(III).Caption
                                Me.C1Chart1.ChartArea.AxisX.ValueLabels.Add(ValueLabel1)
                            Next III
                    End Select

            End Select
        Catch ex As Exception    '异常处理
            ' A failure part-way through is only reported, and the chart keeps whatever series
            ' were added before it.
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Exports the chart exactly as currently drawn; nothing happens if the dialog is cancelled.
    ''' </summary>
    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click
        Try

            Dim SaveFileDialog1 As New SaveFileDialog
            With SaveFileDialog1
                ' Only the BMP type is offered, and AddExtension appends .bmp when the typed name
                ' has no extension.
                .Filter = "Windows 位图(*.bmp)|*.bmp"
                .AddExtension = True
            End With
            ' The form title is proposed as the file name, so the file is named after the analysis
            ' being shown.
            SaveFileDialog1.FileName = Me.Text
            If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' The image format is fixed to BMP whatever extension the chosen name has.
                Me.C1Chart1.SaveImage(SaveFileDialog1.FileName, Imaging.ImageFormat.Bmp)
                MsgBox("导出""" & SaveFileDialog1.FileName & """成功！", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
            End If

        Catch ex As Exception     '异常处理
            ' Errors from SaveImage, such as a path that cannot be written, land here and replace
            ' the success message.
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
