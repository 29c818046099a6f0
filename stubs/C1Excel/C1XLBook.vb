' Stand-in for C1.C1Excel (C1XLBook, sheets, cells, columns), handed on to NPOI's HSSF to write and
' read .xls files (.xlsx is read and written through NPOI's XSSF).
Imports System.IO
Imports NPOI.SS.UserModel

Namespace C1.C1Excel
    Public Class C1XLBook
        Public ReadOnly Property Sheets As New XLSheetCollection()

        ' A new book already holds one sheet.
        Public Sub New()
            Sheets.Add("Sheet1")
        End Sub

        ' Screen pixels at 96 dpi to twips (1/1440 inch).
        Public Shared Function PixelsToTwips(pixels As Double) As Integer
            Return CInt(pixels * 15)
        End Function

        Public Shared Function TwipsToPixels(twips As Double) As Integer
            Return CInt(twips / 15)
        End Function

        Private Shared Function IsXlsx(fileName As String) As Boolean
            Return fileName.EndsWith(".xlsx", StringComparison.OrdinalIgnoreCase)
        End Function

        Public Sub Save(fileName As String)
            Dim wb As IWorkbook = If(IsXlsx(fileName), CType(New NPOI.XSSF.UserModel.XSSFWorkbook(), IWorkbook), New NPOI.HSSF.UserModel.HSSFWorkbook())
            Dim dateStyle = wb.CreateCellStyle()
            dateStyle.DataFormat = wb.CreateDataFormat().GetFormat("yyyy-mm-dd")
            Dim names As New HashSet(Of String)
            For Each s In Sheets
                Dim nm = NPOI.SS.Util.WorkbookUtil.CreateSafeSheetName(If(s.Name = "", "Sheet", s.Name))
                Dim k = 1, baseName = nm
                While Not names.Add(nm.ToLower())
                    k += 1 : nm = Left(baseName, 27) & "(" & k & ")"
                End While
                Dim sh = wb.CreateSheet(nm)
                For r = 0 To s.Rows.Count - 1
                    Dim cells = s.RowCells(r)
                    If cells Is Nothing Then Continue For
                    Dim row = sh.CreateRow(r)
                    For c = 0 To cells.Count - 1
                        If cells(c) Is Nothing Then Continue For
                        Dim v = cells(c).Value
                        If v Is Nothing OrElse TypeOf v Is DBNull Then Continue For
                        Dim cell = row.CreateCell(c)
                        Select Case Type.GetTypeCode(v.GetType())
                            Case TypeCode.Boolean : cell.SetCellValue(CBool(v))
                            Case TypeCode.DateTime : cell.SetCellValue(CDate(v)) : cell.CellStyle = dateStyle
                            Case TypeCode.Byte, TypeCode.SByte, TypeCode.Int16, TypeCode.UInt16, TypeCode.Int32, TypeCode.UInt32,
                                 TypeCode.Int64, TypeCode.UInt64, TypeCode.Single, TypeCode.Double, TypeCode.Decimal
                                cell.SetCellValue(CDbl(v))
                            Case Else : cell.SetCellValue(Left(v.ToString(), 32767))
                        End Select
                    Next
                Next
                For c = 0 To s.Columns.Count - 1
                    Dim col = s.Columns(c)
                    ' Excel widths are in 1/256 of a character of about 7 pixels, plus 5 pixels of padding.
                    If col.Width > 0 Then sh.SetColumnWidth(c, CInt(Math.Min(255 * 256, Math.Max(0, (TwipsToPixels(col.Width) - 5) / 7 * 256))))
                    If Not col.Visible Then sh.SetColumnHidden(c, True)
                Next
            Next
            Using fs As New FileStream(fileName, FileMode.Create, FileAccess.Write)
                wb.Write(fs)
            End Using
        End Sub

        ' Replaces the book's sheets with those of the file; cells come back as String, Double,
        ' Boolean, Date (date-formatted numbers) or Nothing.
        Public Sub Load(fileName As String)
            Dim wb As IWorkbook
            Using fs As New FileStream(fileName, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
                wb = If(IsXlsx(fileName), CType(New NPOI.XSSF.UserModel.XSSFWorkbook(fs), IWorkbook), New NPOI.HSSF.UserModel.HSSFWorkbook(fs))
            End Using
            Sheets.Clear()
            For i = 0 To wb.NumberOfSheets - 1
                Dim sh = wb.GetSheetAt(i)
                Dim s = Sheets.Add(sh.SheetName)
                For r = sh.FirstRowNum To sh.LastRowNum
                    Dim row = sh.GetRow(r)
                    If row Is Nothing OrElse row.LastCellNum <= 0 Then Continue For
                    For c = 0 To row.LastCellNum - 1
                        Dim v = CellValue(row.GetCell(c))
                        If v IsNot Nothing Then s(r, c).Value = v
                    Next
                Next
                For c = 0 To s.Columns.Count - 1
                    ' Only hiding is read back. Each column's Width stays 0 after loading, unlike
                    ' C1Excel, which loads column widths from the file.
                    s.Columns(c).Visible = Not sh.IsColumnHidden(c)
                Next
            Next
            If Sheets.Count = 0 Then Sheets.Add("Sheet1")
        End Sub

        Private Shared Function CellValue(cell As ICell) As Object
            If cell Is Nothing Then Return Nothing
            Dim t = cell.CellType
            ' A formula cell gives only its last cached result, and the formula itself is lost.
            ' Saving the book again writes that value as a constant.
            If t = CellType.Formula Then t = cell.CachedFormulaResultType
            Select Case t
                Case CellType.Numeric
                    If DateUtil.IsCellDateFormatted(cell) Then Return cell.DateCellValue
                    Return cell.NumericCellValue
                Case CellType.String : Return cell.StringCellValue
                Case CellType.Boolean : Return cell.BooleanCellValue
                Case Else : Return Nothing
            End Select
        End Function
    End Class

    Public Class XLSheetCollection
        Inherits System.Collections.ObjectModel.Collection(Of XLSheet)

        Default Public Overloads ReadOnly Property Item(name As String) As XLSheet
            Get
                Return Me.FirstOrDefault(Function(s) String.Equals(s.Name, name, StringComparison.OrdinalIgnoreCase))
            End Get
        End Property

        Public Overloads Function Add(name As String) As XLSheet
            Dim s As New XLSheet With {.Name = name}
            Add(s)
            Return s
        End Function
    End Class

    Public Class XLSheet
        Public Property Name As String = ""
        Private ReadOnly Data As New List(Of List(Of XLCell))
        Public ReadOnly Property Rows As New XLRowCollection(Me)
        Public ReadOnly Property Columns As New XLColumnCollection()

        ' sheet(row, col): the cell, created on first use.
        Default Public ReadOnly Property Item(row As Integer, col As Integer) As XLCell
            Get
                While Data.Count <= row : Data.Add(Nothing) : End While
                If Data(row) Is Nothing Then Data(row) = New List(Of XLCell)
                Dim cells = Data(row)
                While cells.Count <= col : cells.Add(Nothing) : End While
                If cells(col) Is Nothing Then cells(col) = New XLCell()
                Columns.Ensure(col)
                Return cells(col)
            End Get
        End Property

        Friend Function RowCells(row As Integer) As List(Of XLCell)
            Return If(row < Data.Count, Data(row), Nothing)
        End Function

        Friend ReadOnly Property RowCount As Integer
            Get
                Return Data.Count
            End Get
        End Property
    End Class

    Public Class XLCell
        Public Property Value As Object
    End Class

    Public Class XLRowCollection
        Private ReadOnly Sheet As XLSheet
        Friend Sub New(sheet As XLSheet)
            Me.Sheet = sheet
        End Sub
        Public ReadOnly Property Count As Integer
            Get
                Return Sheet.RowCount
            End Get
        End Property
    End Class

    Public Class XLColumn
        ' Width in twips; 0 leaves Excel's default.
        Public Property Width As Integer
        Public Property Visible As Boolean = True
    End Class

    Public Class XLColumnCollection
        Private ReadOnly List As New List(Of XLColumn)
        Friend Sub Ensure(index As Integer)
            While List.Count <= index : List.Add(New XLColumn()) : End While
        End Sub
        Default Public ReadOnly Property Item(index As Integer) As XLColumn
            Get
                Ensure(index)
                Return List(index)
            End Get
        End Property
        Public ReadOnly Property Count As Integer
            Get
                Return List.Count
            End Get
        End Property
    End Class
End Namespace
