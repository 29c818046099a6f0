''' <summary>
''' Import dialog. The caller fills column 表格列名 of C1FlexGrid1 (rows 1..n) with its target
''' columns; the user opens a worksheet, which is loaded into Flex (row 0 = the sheet's first row,
''' whose texts become the column Name and Caption), picks the sheet column for each target in
''' 工作表列名, the row range and the mode. On OK the caller does all the writing.
''' </summary>
Public Class Frm导入

    Private Sub Frm导入_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            C1FlexGrid1.Cols("表格列名").Caption = "表格列名"
            C1FlexGrid1.Cols("表格列名").AllowEditing = False
            C1FlexGrid1.Cols("工作表列名").Caption = "工作表列名"
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub BtnOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOpen.Click
        Try
            Dim Ofd As New OpenFileDialog
            Ofd.Title = "打开工作表"
            Ofd.Filter = "Excel 工作表(*.xls)|*.xls|所有文件(*.*)|*.*"
            Ofd.RestoreDirectory = True
            If Ofd.ShowDialog() = DialogResult.OK Then
                LoadSheet(Ofd.FileName)
                文件名.Text = Ofd.FileName
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>Loads the first sheet of the file into Flex and offers its captions for mapping.</summary>
    Private Sub LoadSheet(ByVal FileName As String)
        Dim book As New C1.C1Excel.C1XLBook
        book.Load(FileName)
        Dim sheet As C1.C1Excel.XLSheet = book.Sheets(0)
        Dim Names As New List(Of String)
        Flex.Rows.Count = 1
        Flex.Cols.Count = 0
        For c As Integer = 0 To sheet.Columns.Count - 1
            ' A header cell that is empty or repeats an earlier one gets a name of its own, because
            ' the callers find sheet columns by name.
            Dim Head As String = Convert.ToString(sheet(0, c).Value).Trim()
            If Head = "" Then Head = "列" & (c + 1).ToString
            Dim Name As String = Head
            Dim k As Integer = 1
            While Names.Contains(Name)
                k += 1
                Name = Head & k.ToString
            End While
            Names.Add(Name)
            With Flex.Cols.Add()
                .Name = Name
                .Caption = Name
            End With
        Next
        Flex.Rows.Count = Math.Max(1, sheet.Rows.Count)
        ' Empty cells stay Nothing: the callers skip them with IsNothing.
        For r As Integer = 1 To sheet.Rows.Count - 1
            For c As Integer = 0 To Names.Count - 1
                Dim v As Object = sheet(r, c).Value
                If Not IsNothing(v) AndAlso Not (TypeOf v Is String AndAlso CStr(v).Trim() = "") Then Flex(r, c) = v
            Next
        Next
        起始行.Value = 1
        终止行.Value = Flex.Rows.Count - 1
        ' Targets whose name equals a sheet caption are mapped at once; the rest are chosen by hand.
        C1FlexGrid1.Cols("工作表列名").ComboList = String.Join("|", Names.ToArray())
        For r As Integer = 1 To C1FlexGrid1.Rows.Count - 1
            If Names.Contains(Convert.ToString(C1FlexGrid1(r, 0))) Then
                C1FlexGrid1(r, 1) = Convert.ToString(C1FlexGrid1(r, 0))
            Else
                C1FlexGrid1(r, 1) = Nothing
            End If
        Next
    End Sub

    Private Sub 全部_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 全部.CheckedChanged
        Try
            起始行.Enabled = Not 全部.Checked
            终止行.Enabled = Not 全部.Checked
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        Try
            If Flex.Cols.Count = 0 Or Flex.Rows.Count < 2 Then
                MsgBox("请先打开有数据的工作表文件！", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            If Not 全部.Checked And (起始行.Value > 终止行.Value Or 终止行.Value > Flex.Rows.Count - 1) Then
                MsgBox("导入行须在 1 到 " & (Flex.Rows.Count - 1).ToString & " 之间，且起始行不大于终止行！", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            Me.DialogResult = DialogResult.OK
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
