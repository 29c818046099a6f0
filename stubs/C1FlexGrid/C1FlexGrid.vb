' Stand-in for ComponentOne C1.Win.C1FlexGrid.C1FlexGrid: a grid control drawn by itself, with a
' header row, named columns, live DataTable/DataView binding, styles, editing and the events the
' program handles (written from how the program calls it).
Imports System.Data
Imports System.ComponentModel
Namespace C1.Win.C1FlexGrid

    Public Class C1FlexGrid
        Inherits Control
        Implements ISupportInitialize

        Private ReadOnly _rows As RowCollection, _cols As ColumnCollection
        Private ReadOnly _styles As New CellStyleCollection
        Private _row As Integer = -1, _col As Integer = -1, _rowSel As Integer = -1, _colSel As Integer = -1
        Private initing As Boolean, _ci As String
        Private bsrc As Object, bview As DataView, btable As DataTable
        Private ReadOnly vsb As New VScrollBar, hsb As New HScrollBar
        Private topRow As Integer, leftX As Integer, inScroll As Boolean
        Private resizing As Integer = -1, resizeX As Integer, resizeW As Integer
        Private edCtl As Control, edR As Integer, edC As Integer
        Private edTb As TextBox, edCb As ComboBox, remAt As Integer = -1

        Public Event AfterEdit As RowColEventHandler
        Public Event AfterResizeColumn As RowColEventHandler
        Public Event AfterRowColChange As RangeEventHandler
        Public Event ChangeEdit As EventHandler
        Public Event EnterCell As EventHandler
        Public Event RowColChange As EventHandler
        Public Event SelChange As EventHandler

        ' Settings the designers write; kept, some of them used when drawing.
        Public Property AllowDragging As AllowDraggingEnum
        Public Property AllowResizing As AllowResizingEnum = AllowResizingEnum.Columns
        ''' <summary>
        ''' AllowSorting, AllowDragging, DropMode, ShowSort and AutoResize are only stored here. A
        ''' header click never sorts, columns cannot be dragged and bound columns are not sized to
        ''' their contents, unlike C1FlexGrid.
        ''' </summary>
        Public Property AllowSorting As AllowSortingEnum
        Public Property AllowEditing As Boolean = True
        Public Property AutoResize As Boolean
        Public Property BorderStyle As Util.BaseControls.BorderStyleEnum = Util.BaseControls.BorderStyleEnum.FixedSingle
        Public Property DropMode As DropModeEnum
        Public Property ExtendLastCol As Boolean
        Public Property FocusRect As FocusRectEnum = FocusRectEnum.Light
        Public Property HighLight As HighLightEnum = HighLightEnum.WithFocus
        Public Property ScrollBars As ScrollBars = ScrollBars.Both
        Public Property SelectionMode As SelectionModeEnum
        Public Property ShowSort As Boolean
        Public Property ShowThemedHeaders As ShowThemedHeadersEnum
        Public Property StyleInfo As String
        Public Property VisualStyle As VisualStyle

        Public Sub New()
            SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.AllPaintingInWmPaint Or
                     ControlStyles.OptimizedDoubleBuffer Or ControlStyles.UserPaint Or ControlStyles.ResizeRedraw Or
                     ControlStyles.Selectable, True)
            _rows = New RowCollection(Me)
            _cols = New ColumnCollection(Me)
            BackColor = SystemColors.Window
            vsb.Visible = False : hsb.Visible = False
            vsb.Cursor = Cursors.Default : hsb.Cursor = Cursors.Default
            Controls.Add(vsb) : Controls.Add(hsb)
            AddHandler vsb.ValueChanged, Sub() If Not inScroll Then topRow = Rows.Fixed + vsb.Value : EndEdit(True) : Invalidate()
            AddHandler hsb.ValueChanged, Sub() If Not inScroll Then leftX = hsb.Value : EndEdit(True) : Invalidate()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            initing = True
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            initing = False
            Changed()
        End Sub

        Public ReadOnly Property Rows As RowCollection
            Get
                Return _rows
            End Get
        End Property
        Public ReadOnly Property Cols As ColumnCollection
            Get
                Return _cols
            End Get
        End Property
        Public ReadOnly Property Styles As CellStyleCollection
            Get
                Return _styles
            End Get
        End Property

        '---------------------------------------------------------------- ColumnInfo
        ' "cols,fixedCols,?,?,?,defaultWidth,Columns:0{Width:130;Name:"x";Caption:"y";Visible:False;
        ' AllowEditing:False;DataType:System.Double;Format:"N2";Style:"DataType:System.String;TextAlign:LeftCenter;";
        ' StyleFixed:"TextAlign:CenterCenter;";}<Tab>1{...}"
        Public Property ColumnInfo As String
            Get
                ' The string last assigned is returned as it was set. It is not rebuilt from the
                ' current columns, so later width, caption or visibility changes are missing from
                ' it, unlike C1FlexGrid.
                Return _ci
            End Get
            Set(v As String)
                _ci = v
                If String.IsNullOrEmpty(v) Then Return
                Dim p = v.IndexOf("Columns:")
                Dim head = If(p >= 0, v.Substring(0, p), v).Split(","c)
                Dim body = If(p >= 0, v.Substring(p + 8), "")
                Dim items = System.Text.RegularExpressions.Regex.Matches(body, "(\d+)\{([^}]*)\}")
                Dim n = CInt(Val(head(0)))
                For Each m As System.Text.RegularExpressions.Match In items
                    n = Math.Max(n, CInt(m.Groups(1).Value) + 1)
                Next
                If head.Length > 5 AndAlso Val(head(5)) > 0 Then Cols.DefaultSize = CInt(Val(head(5)))
                Cols.Count = n
                If head.Length > 1 Then Cols.Fixed = CInt(Val(head(1)))
                For Each m As System.Text.RegularExpressions.Match In items
                    Dim c = Cols(CInt(m.Groups(1).Value))
                    For Each kv In Pairs(m.Groups(2).Value)
                        Select Case kv.Key
                            Case "Width" : c.Width = CInt(Val(kv.Value))
                            Case "Name" : c.Name = kv.Value : If c.Caption = "" Then c.Caption = kv.Value
                            Case "Caption" : c.Caption = kv.Value
                            Case "Visible" : c.Visible = (kv.Value.ToLower <> "false")
                            Case "AllowEditing" : c.AllowEditing = (kv.Value.ToLower <> "false")
                            Case "ComboList" : c.ComboList = kv.Value
                            Case "Style", "StyleFixed"
                                For Each s In Pairs(kv.Value)
                                    If kv.Key = "StyleFixed" Then
                                        If s.Key = "TextAlign" Then c.TextAlignFixed = AlignOf(s.Value)
                                    Else
                                        ColumnSetting(c, s.Key, s.Value)
                                    End If
                                Next
                            Case Else : ColumnSetting(c, kv.Key, kv.Value)
                        End Select
                    Next
                Next
            End Set
        End Property
        Private Shared Sub ColumnSetting(c As Column, k As String, v As String)
            Select Case k
                Case "DataType" : c.DataType = Type.GetType(v, False)
                Case "Format" : c.Format = v
                Case "TextAlign" : c.TextAlign = AlignOf(v)
                Case "BackColor" : Try : c.StyleNew.BackColor = ColorTranslator.FromHtml(v) : Catch : End Try
            End Select
        End Sub
        Private Shared Function AlignOf(v As String) As TextAlignEnum
            Dim a As TextAlignEnum = TextAlignEnum.GeneralCenter
            [Enum].TryParse(v, True, a)
            Return a
        End Function
        ' Splits "k:v;k:""quoted;value"";" into pairs.
        Private Shared Function Pairs(s As String) As List(Of KeyValuePair(Of String, String))
            Dim res As New List(Of KeyValuePair(Of String, String)), i = 0
            While i < s.Length
                Dim k = s.IndexOf(":"c, i)
                If k < 0 Then Exit While
                Dim key = s.Substring(i, k - i).Trim(), val As String, e As Integer
                If k + 1 < s.Length AndAlso s(k + 1) = """"c Then
                    e = s.IndexOf(""""c, k + 2)
                    If e < 0 Then e = s.Length
                    val = s.Substring(k + 2, e - k - 2)
                    e = s.IndexOf(";"c, Math.Min(e, s.Length - 1))
                Else
                    e = s.IndexOf(";"c, k)
                    If e < 0 Then e = s.Length
                    val = s.Substring(k + 1, e - k - 1)
                End If
                res.Add(New KeyValuePair(Of String, String)(key, val))
                i = If(e < 0, s.Length, e + 1)
            End While
            Return res
        End Function

        '---------------------------------------------------------------- binding
        Friend ReadOnly Property IsBound As Boolean
            Get
                Return btable IsNot Nothing OrElse bview IsNot Nothing
            End Get
        End Property
        Friend ReadOnly Property BoundTable As DataTable
            Get
                Return btable
            End Get
        End Property
        ' A DataTable or DataView; the grid follows its later changes. Grid row r = data row r - Rows.Fixed.
        ' The source the grid already shows, given again, keeps the columns and refreshes the rows.
        Public Property DataSource As Object
            Get
                Return bsrc
            End Get
            Set(v As Object)
                EndEdit(False)
                Dim same = v IsNot Nothing AndAlso v Is bsrc AndAlso (bview Is Nothing OrElse bview.Table Is btable)
                If bview IsNot Nothing Then RemoveHandler bview.ListChanged, AddressOf ViewChanged
                If btable IsNot Nothing AndAlso bview Is Nothing Then
                    RemoveHandler btable.RowChanged, AddressOf TableChanged
                    RemoveHandler btable.RowDeleted, AddressOf TableChanged
                    RemoveHandler btable.TableCleared, AddressOf TableCleared
                End If
                ' Only a DataTable or a DataView binds. Any other object, such as a BindingSource
                ' or a list, leaves the grid unbound with its data rows removed, unlike
                ' C1FlexGrid, which can bind to those too.
                bsrc = v : bview = TryCast(v, DataView) : btable = TryCast(v, DataTable)
                If bview IsNot Nothing Then
                    btable = bview.Table
                    AddHandler bview.ListChanged, AddressOf ViewChanged
                ElseIf btable IsNot Nothing Then
                    AddHandler btable.RowChanged, AddressOf TableChanged
                    AddHandler btable.RowDeleted, AddressOf TableChanged
                    AddHandler btable.TableCleared, AddressOf TableCleared
                End If
                Dim old = Rows.L.Count
                _row = -1 : _rowSel = -1 : topRow = Rows.Fixed : leftX = 0
                If Rows.L.Count > Rows.Fixed Then Rows.L.RemoveRange(Rows.Fixed, Rows.L.Count - Rows.Fixed)
                For Each r In Rows.L : r.drow = Nothing : Next
                If btable IsNot Nothing Then
                    If Not same Then MakeCols()
                    Resync()
                Else
                    Restructure(old)
                End If
            End Set
        End Property
        Private Sub MakeCols()
            Cols.L.Clear()
            If btable Is Nothing Then Return
            For Each dc As DataColumn In btable.Columns
                Dim c As New Column(Me)
                c.Name = dc.ColumnName : c.Caption = dc.ColumnName : c.DataType = dc.DataType : c.field = dc.ColumnName
                Cols.L.Add(c)
            Next
        End Sub
        Private Sub ViewChanged(sender As Object, e As ListChangedEventArgs)
            If e.ListChangedType = ListChangedType.ItemChanged Then Invalidate() Else Resync()
        End Sub
        Private Sub TableChanged(sender As Object, e As DataRowChangeEventArgs)
            If e.Action = DataRowAction.Change OrElse (e.Action = DataRowAction.Commit AndAlso e.Row.RowState <> DataRowState.Detached) Then
                Invalidate()
            Else
                Resync()
            End If
        End Sub
        Private Sub TableCleared(sender As Object, e As DataTableClearEventArgs)
            Resync()
        End Sub
        ' Rebuilds the row list from the data; each DataRow keeps its Row object (and so its style).
        Private Sub Resync()
            If bview IsNot Nothing AndAlso bview.Table IsNot btable Then btable = bview.Table : MakeCols()
            Dim list As New List(Of DataRow)
            If bview IsNot Nothing Then
                If bview.Table IsNot Nothing Then
                    For Each drv As DataRowView In bview
                        list.Add(drv.Row)
                    Next
                End If
            ElseIf btable IsNot Nothing Then
                For Each dr As DataRow In btable.Rows
                    If dr.RowState <> DataRowState.Deleted AndAlso dr.RowState <> DataRowState.Detached Then list.Add(dr)
                Next
            End If
            Dim known As New Dictionary(Of DataRow, Row)
            For Each r In Rows.L
                If r.drow IsNot Nothing AndAlso Not known.ContainsKey(r.drow) Then known(r.drow) = r
            Next
            Dim old = Rows.L.Count
            Dim nl As New List(Of Row)
            For i = 0 To Rows.Fixed - 1
                nl.Add(If(i < Rows.L.Count AndAlso Rows.L(i).drow Is Nothing, Rows.L(i), New Row(Me)))
            Next
            For Each dr In list
                Dim r As Row = Nothing
                If Not known.TryGetValue(dr, r) Then r = New Row(Me) : r.drow = dr
                nl.Add(r)
            Next
            Rows.L.Clear() : Rows.L.AddRange(nl)
            Restructure(old, remAt)
        End Sub

        '---------------------------------------------------------------- data
        Default Public Property Item(row As Integer, col As Integer) As Object
            Get
                Return GetData(row, col)
            End Get
            Set(v As Object)
                SetData(row, col, v)
            End Set
        End Property
        Default Public Property Item(row As Integer, colName As String) As Object
            Get
                Return GetData(row, Cols.Find(colName))
            End Get
            Set(v As Object)
                SetData(row, Cols.Find(colName), v)
            End Set
        End Property

        ' Raw value: the caption in a fixed row, DBNull for an empty bound cell, Nothing for an empty unbound one.
        Public Function GetData(row As Integer, col As Integer) As Object
            Dim r = Rows.L(row), c = Cols.L(col)
            If row < Rows.Fixed Then Return c.Caption
            If r.drow IsNot Nothing AndAlso c.field IsNot Nothing Then
                If r.drow.RowState = DataRowState.Deleted OrElse r.drow.RowState = DataRowState.Detached Then Return DBNull.Value
                Return r.drow(c.field)
            End If
            Dim v As Object = Nothing
            r.data.TryGetValue(c, v)
            Return v
        End Function

        Public Function SetData(row As Integer, col As Integer, v As Object) As Boolean
            Dim r = Rows.L(row), c = Cols.L(col)
            If row < Rows.Fixed Then
                c.Caption = If(v Is Nothing OrElse IsDBNull(v), "", v.ToString)
            ElseIf r.drow IsNot Nothing AndAlso c.field IsNot Nothing Then
                r.drow(c.field) = ToType(v, r.drow.Table.Columns(c.field).DataType, True)
            Else
                r.data(c) = ToType(v, c.DataType, False)
            End If
            Invalidate()
            Return True
        End Function

        Private Shared Function ToType(v As Object, t As Type, bound As Boolean) As Object
            If v Is Nothing OrElse IsDBNull(v) OrElse (TypeOf v Is String AndAlso CStr(v) = "" AndAlso t IsNot Nothing AndAlso t IsNot GetType(String)) Then
                Return If(bound, CObj(DBNull.Value), If(IsDBNull(v), v, Nothing))
            End If
            If t Is Nothing OrElse t Is GetType(Object) OrElse t.IsInstanceOfType(v) Then Return v
            Try
                If t Is GetType(String) AndAlso TypeOf v Is Date AndAlso CDate(v).TimeOfDay.Ticks = 0 Then Return CDate(v).ToShortDateString
                Return Convert.ChangeType(v, t, Globalization.CultureInfo.CurrentCulture)
            Catch ex As Exception
                If bound Then Throw
                Return v
            End Try
        End Function

        ' The text shown: Column.Format applied, Booleans as "True"/"False", "" for an empty cell.
        Public Function GetDataDisplay(row As Integer, col As Integer) As String
            Dim v = GetData(row, col)
            If v Is Nothing OrElse IsDBNull(v) Then Return ""
            If row < Rows.Fixed Then Return v.ToString
            If TypeOf v Is Boolean Then Return If(CBool(v), "True", "False")
            Dim c = Cols.L(col), f = c.Format
            If String.IsNullOrEmpty(f) AndAlso c.st IsNot Nothing Then f = c.st.Format
            If Not String.IsNullOrEmpty(f) Then
                If TypeOf v Is String AndAlso c.DataType IsNot Nothing AndAlso c.DataType IsNot GetType(String) Then
                    Try : v = Convert.ChangeType(v, c.DataType, Globalization.CultureInfo.CurrentCulture) : Catch : End Try
                End If
                If TypeOf v Is IFormattable Then
                    Try : Return DirectCast(v, IFormattable).ToString(f, Nothing) : Catch : End Try
                End If
            End If
            If TypeOf v Is Date AndAlso CDate(v).TimeOfDay.Ticks = 0 Then Return CDate(v).ToShortDateString
            Return v.ToString
        End Function

        Public Sub Clear(flags As ClearFlags, row1 As Integer, col1 As Integer, row2 As Integer, col2 As Integer)
            For r = Math.Max(0, Math.Min(row1, row2)) To Math.Min(Rows.Count - 1, Math.Max(row1, row2))
                For c = Math.Max(0, Math.Min(col1, col2)) To Math.Min(Cols.Count - 1, Math.Max(col1, col2))
                    If (flags And ClearFlags.Content) <> 0 AndAlso r >= Rows.Fixed Then SetData(r, c, Nothing)
                    If (flags And ClearFlags.Style) <> 0 Then Rows.L(r).cells.Remove(Cols.L(c))
                Next
            Next
            Invalidate()
        End Sub
        Public Sub Clear(flags As ClearFlags)
            Clear(flags, 0, 0, Rows.Count - 1, Cols.Count - 1)
        End Sub
        Public Sub Clear()
            Clear(ClearFlags.All)
        End Sub

        Public Sub RemoveItem(row As Integer)
            RemoveRow(row)
        End Sub

        Friend Sub RemoveRow(i As Integer)
            Dim r = Rows.L(i)
            If r.drow IsNot Nothing Then
                remAt = i
                Try
                    r.drow.Delete()
                Finally
                    remAt = -1
                End Try
                If IsBound Then Return
            End If
            Dim old = Rows.L.Count
            Rows.L.RemoveAt(i)
            Restructure(old, i)
        End Sub

        ' Sum of the numeric cells of the range; empty and non-numeric cells are skipped.
        Public Function Aggregate(func As AggregateEnum, row1 As Integer, col1 As Integer, row2 As Integer, col2 As Integer, flags As AggregateFlags) As Double
            ' func and flags are ignored, so every call returns the sum. C1FlexGrid instead
            ' computes the aggregate that func names, such as a count, average, minimum or
            ' maximum.
            Dim s As Double
            For r = Math.Max(Rows.Fixed, Math.Min(row1, row2)) To Math.Min(Rows.Count - 1, Math.Max(row1, row2))
                For c = Math.Max(0, Math.Min(col1, col2)) To Math.Min(Cols.Count - 1, Math.Max(col1, col2))
                    Dim v = GetData(r, c)
                    If v IsNot Nothing AndAlso Not IsDBNull(v) AndAlso Not TypeOf v Is Boolean AndAlso Not TypeOf v Is Date AndAlso IsNumeric(v) Then s += CDbl(v)
                Next
            Next
            Return s
        End Function
        Public Function Aggregate(func As AggregateEnum, row1 As Integer, col1 As Integer, row2 As Integer, col2 As Integer) As Double
            Return Aggregate(func, row1, col1, row2, col2, AggregateFlags.None)
        End Function
        Public Function Aggregate(func As AggregateEnum, rg As CellRange, flags As AggregateFlags) As Double
            Return Aggregate(func, rg.r1, rg.c1, rg.r2, rg.c2, flags)
        End Function

        ' First row at or after rowStart (then from the top when wrap) whose cell in col matches; -1 if none.
        Public Function FindRow(s As Object, rowStart As Integer, col As Integer, caseSensitive As Boolean, fullMatch As Boolean, wrap As Boolean) As Integer
            Dim t = If(s Is Nothing OrElse IsDBNull(s), "", s.ToString)
            Dim cmp = If(caseSensitive, StringComparison.Ordinal, StringComparison.OrdinalIgnoreCase)
            Dim order As New List(Of Integer)
            For r = Math.Max(0, rowStart) To Rows.Count - 1 : order.Add(r) : Next
            If wrap Then
                For r = Rows.Fixed To Math.Min(rowStart, Rows.Count) - 1 : order.Add(r) : Next
            End If
            For Each r In order
                Dim v = GetData(r, col)
                If v Is Nothing OrElse IsDBNull(v) Then Continue For
                Dim x = v.ToString
                If If(fullMatch, String.Equals(x, t, cmp), x.StartsWith(t, cmp)) Then Return r
            Next
            Return -1
        End Function

        ' Delimited text of the cells shown (with the header row when IncludeFixedCells).
        Public Sub SaveGrid(fileName As String, format As FileFormatEnum, flags As FileFlags, enc As System.Text.Encoding)
            ' Any format other than TextTab writes comma-separated text, so an Excel format still
            ' gives a text file here. Flags other than IncludeFixedCells are ignored, so hidden
            ' columns are written as well. C1FlexGrid writes a workbook for Excel and honours
            ' flags such as VisibleOnly.
            Dim sep = If(format = FileFormatEnum.TextTab, vbTab, ",")
            Using w As New IO.StreamWriter(fileName, False, enc)
                For r = If((flags And FileFlags.IncludeFixedCells) <> 0, 0, Rows.Fixed) To Rows.Count - 1
                    Dim parts As New List(Of String)
                    For c = 0 To Cols.Count - 1
                        Dim s = GetDataDisplay(r, c)
                        If s.Contains(sep) OrElse s.Contains("""") OrElse s.Contains(vbLf) OrElse s.Contains(vbCr) Then s = """" & s.Replace("""", """""") & """"
                        parts.Add(s)
                    Next
                    w.Write(String.Join(sep, parts) & vbCrLf)
                Next
            End Using
        End Sub
        Public Sub SaveGrid(fileName As String, format As FileFormatEnum, flags As FileFlags)
            SaveGrid(fileName, format, flags, System.Text.Encoding.Default)
        End Sub

        '---------------------------------------------------------------- styles
        Public Function GetCellRange(row As Integer, col As Integer) As CellRange
            Return New CellRange(Me, row, col, row, col)
        End Function
        Public Function GetCellRange(row1 As Integer, col1 As Integer, row2 As Integer, col2 As Integer) As CellRange
            Return New CellRange(Me, row1, col1, row2, col2)
        End Function
        Public Sub SetCellStyle(row As Integer, col As Integer, style As CellStyle)
            If style Is Nothing Then Rows.L(row).cells.Remove(Cols.L(col)) Else Rows.L(row).cells(Cols.L(col)) = style
            Invalidate()
        End Sub
        Public Function GetCellStyle(row As Integer, col As Integer) As CellStyle
            Dim s As CellStyle = Nothing
            Rows.L(row).cells.TryGetValue(Cols.L(col), s)
            Return s
        End Function
        Public Function GetCellStyleDisplay(row As Integer, col As Integer) As CellStyle
            Return StyleAt(row, col)
        End Function

        ' Effective style: cell, then row, then column, then the grid's defaults (row -1 = column only).
        Friend Function StyleAt(row As Integer, col As Integer) As CellStyle
            Dim s As New CellStyle("")
            Dim r = If(row >= 0 AndAlso row < Rows.Count, Rows.L(row), Nothing)
            Dim c = If(col >= 0 AndAlso col < Cols.Count, Cols.L(col), Nothing)
            Dim fixedRow = r IsNot Nothing AndAlso row < Rows.Fixed
            Dim isFixed = fixedRow OrElse (c IsNot Nothing AndAlso col < Cols.Fixed)
            If r IsNot Nothing AndAlso c IsNot Nothing Then s.Fill(GetCellStyle(row, col))
            If r IsNot Nothing Then s.Fill(r.st)
            If c IsNot Nothing Then
                If fixedRow Then
                    If s.TextAlign = TextAlignEnum.GeneralCenter Then s.TextAlign = c.TextAlignFixed
                Else
                    s.Fill(c.st)
                End If
            End If
            If s.TextAlign = TextAlignEnum.GeneralCenter Then
                Dim t = If(c Is Nothing, Nothing, c.DataType)
                If fixedRow Then
                    s.TextAlign = TextAlignEnum.CenterCenter
                ElseIf t Is GetType(Boolean) Then
                    s.TextAlign = TextAlignEnum.CenterCenter
                ElseIf t IsNot Nothing AndAlso (t.IsPrimitive OrElse t Is GetType(Decimal)) Then
                    s.TextAlign = TextAlignEnum.RightCenter
                Else
                    s.TextAlign = TextAlignEnum.LeftCenter
                End If
            End If
            If s.BackColor.IsEmpty Then s.BackColor = If(isFixed, SystemColors.Control, BackColor)
            If s.ForeColor.IsEmpty Then s.ForeColor = If(isFixed AndAlso BackColor.A = 255, SystemColors.ControlText, ForeColor)
            If s.Font Is Nothing Then s.Font = Font
            Return s
        End Function

        '---------------------------------------------------------------- selection
        Public Property Row As Integer
            Get
                Return _row
            End Get
            Set(v As Integer)
                SetSel(v, If(_col < 0, FirstCol(), _col), v, If(_col < 0, FirstCol(), _col))
            End Set
        End Property
        Public Property Col As Integer
            Get
                Return _col
            End Get
            Set(v As Integer)
                SetSel(_row, v, _row, v)
            End Set
        End Property
        Public Property RowSel As Integer
            Get
                Return _rowSel
            End Get
            Set(v As Integer)
                SetSel(_row, _col, v, _colSel)
            End Set
        End Property
        Public Property ColSel As Integer
            Get
                Return _colSel
            End Get
            Set(v As Integer)
                SetSel(_row, _col, _rowSel, v)
            End Set
        End Property
        Public ReadOnly Property Selection As CellRange
            Get
                Return New CellRange(Me, _row, _col, _rowSel, _colSel)
            End Get
        End Property
        Public Overloads Sub [Select](row As Integer, col As Integer)
            SetSel(row, col, row, col)
        End Sub
        Public Overloads Sub [Select](row1 As Integer, col1 As Integer, row2 As Integer, col2 As Integer)
            SetSel(row1, col1, row2, col2)
        End Sub
        Private Function FirstCol() As Integer
            Return If(Cols.Count > Cols.Fixed, Cols.Fixed, Cols.Count - 1)
        End Function
        Private Function ClampRow(r As Integer) As Integer
            If r >= Rows.Count Then r = Rows.Count - 1
            If r < Rows.Fixed Then r = -1
            Return r
        End Function

        ' Moves the cursor (row, col) and the other end of the selection, raising the events.
        Private Sub SetSel(r As Integer, c As Integer, rs As Integer, cs As Integer, Optional force As Boolean = False)
            r = ClampRow(r) : rs = If(r < 0, -1, ClampRow(rs))
            If rs < 0 Then rs = r
            c = Math.Min(c, Cols.Count - 1) : cs = Math.Min(cs, Cols.Count - 1)
            Dim moved = r <> _row OrElse c <> _col
            Dim selCh = moved OrElse rs <> _rowSel OrElse cs <> _colSel
            If Not (selCh OrElse force) Then Return
            EndEdit(True)
            Dim oldRange = Selection
            _row = r : _col = c : _rowSel = rs : _colSel = cs
            If r >= 0 AndAlso c >= 0 Then ShowCell(r, c)
            Invalidate()
            If moved OrElse force Then
                RaiseEvent RowColChange(Me, EventArgs.Empty)
                RaiseEvent AfterRowColChange(Me, New RangeEventArgs(oldRange, Selection))
                If r >= 0 Then RaiseEvent EnterCell(Me, EventArgs.Empty)
            End If
            RaiseEvent SelChange(Me, EventArgs.Empty)
        End Sub

        ' After rows/columns were added, removed or moved: renumber, keep the cursor valid, redraw.
        Friend Sub Restructure(oldCount As Integer, Optional removedAt As Integer = -1)
            For i = 0 To Rows.L.Count - 1 : Rows.L(i).idx = i : Next
            For i = 0 To Cols.L.Count - 1 : Cols.L(i).idx = i : Next
            If edCtl IsNot Nothing AndAlso (edR >= Rows.Count OrElse edC >= Cols.Count) Then EndEdit(False)
            If _col >= Cols.Count Then _col = Cols.Count - 1 : _colSel = _col
            If _colSel >= Cols.Count Then _colSel = Cols.Count - 1
            If Not initing Then
                If _row < 0 AndAlso oldCount <= Rows.Fixed AndAlso Rows.Count > Rows.Fixed Then
                    SetSel(Rows.Fixed, If(_col < 0, FirstCol(), _col), Rows.Fixed, If(_col < 0, FirstCol(), _col))
                ElseIf _row >= 0 AndAlso (ClampRow(_row) <> _row OrElse ClampRow(_rowSel) <> _rowSel OrElse (removedAt >= 0 AndAlso removedAt <= _row)) Then
                    Dim r = If(removedAt >= 0 AndAlso removedAt < _row, _row - 1, _row)
                    SetSel(r, _col, r, _col, True)
                End If
            ElseIf ClampRow(_row) <> _row Then
                _row = -1 : _rowSel = -1
            End If
            Changed()
        End Sub
        Friend Sub MovedRow(oldIndex As Integer, newIndex As Integer)
            If _row = oldIndex Then SetSel(newIndex, _col, newIndex, _colSel)
        End Sub

        Friend Sub Changed()
            If initing Then Return
            UpdateScroll()
            Invalidate()
        End Sub

        '---------------------------------------------------------------- geometry
        Private Function RowH() As Integer
            ' Every row gets this one height, so rows cannot differ in height here. C1FlexGrid
            ' allows each row its own height.
            Dim h = Rows.DefaultSize
            If Rows.MinSize > 0 AndAlso h < Rows.MinSize Then h = Rows.MinSize
            If Rows.MaxSize > 0 AndAlso h > Rows.MaxSize Then h = Rows.MaxSize
            Return Math.Max(h, 4)
        End Function
        Private Function NFrozen() As Integer
            Return Math.Min(Cols.Count, Cols.Fixed + Cols.Frozen)
        End Function
        Private Function DataW() As Integer
            Return ClientSize.Width - If(vsb.Visible, vsb.Width, 0)
        End Function
        Private Function DataH() As Integer
            Return ClientSize.Height - If(hsb.Visible, hsb.Height, 0)
        End Function
        ' Left edges (client coordinates, after scrolling) and widths of the columns.
        Private Sub ColGeo(ByRef xs() As Integer, ByRef ws() As Integer)
            Dim n = Cols.Count, nf = NFrozen(), x = 0, last = -1, total = 0
            ReDim xs(n) : ReDim ws(n)
            For c = 0 To n - 1
                ws(c) = Cols.L(c).WidthDisplay
                total += ws(c)
                If ws(c) > 0 Then last = c
            Next
            If ExtendLastCol AndAlso last >= 0 AndAlso total - leftX < DataW() Then ws(last) += DataW() - (total - leftX)
            For c = 0 To n - 1
                xs(c) = If(c >= nf, x - leftX, x)
                x += ws(c)
            Next
            xs(n) = x
        End Sub
        Private Function RowTop(r As Integer) As Integer
            If r < Rows.Fixed Then Return r * RowH()
            If r < topRow Then Return -10000
            Return (Math.Min(Rows.Fixed, Rows.Count) + r - topRow) * RowH()
        End Function
        Private Function CellRect(r As Integer, c As Integer) As Rectangle
            Dim xs() As Integer = Nothing, ws() As Integer = Nothing
            ColGeo(xs, ws)
            Return New Rectangle(xs(c), RowTop(r), ws(c), RowH())
        End Function
        Private Function VisibleRows() As Integer
            Return Math.Max(1, DataH() \ RowH() - Math.Min(Rows.Fixed, Rows.Count))
        End Function

        Private Sub UpdateScroll()
            If inScroll Then Return
            inScroll = True
            Try
                Dim h = RowH(), nfr = Math.Min(Rows.Fixed, Rows.Count), scr = Rows.Count - nfr
                Dim xs() As Integer = Nothing, ws() As Integer = Nothing
                Dim total = 0, fw = 0
                For c = 0 To Cols.Count - 1
                    total += Cols.L(c).WidthDisplay
                    If c < NFrozen() Then fw += Cols.L(c).WidthDisplay
                Next
                Dim allowV = ScrollBars = ScrollBars.Vertical OrElse ScrollBars = ScrollBars.Both
                Dim allowH = ScrollBars = ScrollBars.Horizontal OrElse ScrollBars = ScrollBars.Both
                Dim needH = allowH AndAlso total > ClientSize.Width
                Dim needV = allowV AndAlso Rows.Count * h > ClientSize.Height - If(needH, hsb.Height, 0)
                If needV AndAlso allowH AndAlso Not needH Then needH = total > ClientSize.Width - vsb.Width
                vsb.Visible = needV : hsb.Visible = needH
                Dim dw = DataW(), dh = DataH()
                vsb.SetBounds(ClientSize.Width - vsb.Width, 0, vsb.Width, dh)
                hsb.SetBounds(0, ClientSize.Height - hsb.Height, dw, hsb.Height)
                Dim vis = VisibleRows()
                If topRow > Rows.Count - vis Then topRow = Rows.Count - vis
                If topRow < nfr Then topRow = nfr
                If needV Then
                    vsb.Minimum = 0 : vsb.Maximum = Math.Max(0, scr - 1) : vsb.LargeChange = vis : vsb.SmallChange = 1
                    vsb.Value = Math.Min(topRow - nfr, Math.Max(0, vsb.Maximum - vis + 1))
                End If
                Dim room = Math.Max(1, dw - fw)
                If leftX > total - fw - room Then leftX = Math.Max(0, total - fw - room)
                If needH Then
                    hsb.Minimum = 0 : hsb.Maximum = Math.Max(0, total - fw - 1) : hsb.LargeChange = room : hsb.SmallChange = 20
                    hsb.Value = Math.Min(leftX, Math.Max(0, hsb.Maximum - room + 1))
                Else
                    leftX = 0
                End If
            Finally
                inScroll = False
            End Try
        End Sub

        ' Scrolls so that the cell is in view.
        Public Sub ShowCell(r As Integer, c As Integer)
            If r >= Rows.Fixed AndAlso r < Rows.Count Then
                Dim vis = VisibleRows()
                If r < topRow Then topRow = r
                If r >= topRow + vis Then topRow = r - vis + 1
            End If
            If c >= NFrozen() AndAlso c < Cols.Count Then
                Dim x = 0, fw = 0
                For i = 0 To c - 1
                    If i < NFrozen() Then fw += Cols.L(i).WidthDisplay Else x += Cols.L(i).WidthDisplay
                Next
                Dim room = DataW() - fw
                If x < leftX Then leftX = x
                If x + Cols.L(c).WidthDisplay > leftX + room Then leftX = Math.Max(0, x + Cols.L(c).WidthDisplay - room)
            End If
            Changed()
        End Sub

        Private Function HitTest(x As Integer, y As Integer, ByRef r As Integer, ByRef c As Integer) As Boolean
            Dim xs() As Integer = Nothing, ws() As Integer = Nothing
            ColGeo(xs, ws)
            Dim h = RowH(), nfr = Math.Min(Rows.Fixed, Rows.Count)
            r = -1 : c = -1
            If x >= DataW() OrElse y >= DataH() Then Return False
            r = If(y < nfr * h, y \ h, topRow + (y - nfr * h) \ h)
            If r >= Rows.Count Then r = -1
            Dim fw = If(NFrozen() > 0, xs(NFrozen() - 1) + ws(NFrozen() - 1), 0)
            For i = 0 To Cols.Count - 1
                If ws(i) > 0 AndAlso x >= xs(i) AndAlso x < xs(i) + ws(i) AndAlso (i < NFrozen() OrElse x >= fw) Then c = i
            Next
            Return r >= 0 AndAlso c >= 0
        End Function
        ' Column whose right edge is under x in the header row (for resizing), else -1.
        Private Function EdgeAt(x As Integer, y As Integer) As Integer
            ' Only column edges in the header row are found. Rows can never be resized with the
            ' mouse here, even when AllowResizing is Rows or Both, unlike C1FlexGrid.
            If AllowResizing = AllowResizingEnum.None OrElse AllowResizing = AllowResizingEnum.Rows OrElse y >= Math.Min(Rows.Fixed, Rows.Count) * RowH() Then Return -1
            Dim xs() As Integer = Nothing, ws() As Integer = Nothing
            ColGeo(xs, ws)
            For i = Cols.Count - 1 To 0 Step -1
                If ws(i) > 0 AndAlso Math.Abs(x - (xs(i) + ws(i))) <= 3 Then Return i
            Next
            Return -1
        End Function

        '---------------------------------------------------------------- drawing
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            UpdateScroll()
            Dim g = e.Graphics, h = RowH(), nfr = Math.Min(Rows.Fixed, Rows.Count)
            Dim xs() As Integer = Nothing, ws() As Integer = Nothing
            ColGeo(xs, ws)
            Dim dw = DataW(), dh = DataH(), nf = NFrozen()
            Dim fw = If(nf > 0, xs(nf - 1) + ws(nf - 1), 0)
            Dim list As New List(Of Integer)
            For r = 0 To nfr - 1 : list.Add(r) : Next
            Dim y = nfr * h, rr = topRow
            While rr < Rows.Count AndAlso y < dh
                list.Add(rr) : rr += 1 : y += h
            End While
            For pass = 0 To 1
                g.SetClip(If(pass = 0, New Rectangle(fw, 0, dw - fw, dh), New Rectangle(0, 0, Math.Min(fw, dw), dh)))
                For Each r In list
                    For c = If(pass = 0, nf, 0) To If(pass = 0, Cols.Count - 1, nf - 1)
                        If ws(c) > 0 AndAlso xs(c) < dw AndAlso xs(c) + ws(c) > 0 Then DrawCell(g, r, c, New Rectangle(xs(c), RowTop(r), ws(c), h))
                    Next
                Next
            Next
            g.ResetClip()
            If vsb.Visible AndAlso hsb.Visible Then g.FillRectangle(SystemBrushes.Control, dw, dh, ClientSize.Width - dw, ClientSize.Height - dh)
            If BorderStyle <> Util.BaseControls.BorderStyleEnum.None Then g.DrawRectangle(SystemPens.ControlDark, 0, 0, ClientSize.Width - 1, ClientSize.Height - 1)
            MyBase.OnPaint(e)
        End Sub

        Private Function IsSelected(r As Integer, c As Integer) As Boolean
            If _row < 0 OrElse r < Rows.Fixed OrElse c < Cols.Fixed Then Return False
            If HighLight = HighLightEnum.Never OrElse (HighLight = HighLightEnum.WithFocus AndAlso Not ContainsFocus) Then Return False
            If r < Math.Min(_row, _rowSel) OrElse r > Math.Max(_row, _rowSel) Then Return False
            Select Case SelectionMode
                ' ListBox mode is treated like RowRange here: every row between Row and RowSel is
                ' selected. In C1FlexGrid, ListBox mode lets the user pick rows that are not next
                ' to each other with Ctrl-click.
                Case SelectionModeEnum.Row, SelectionModeEnum.RowRange, SelectionModeEnum.ListBox : Return True
                Case SelectionModeEnum.Cell : Return r = _row AndAlso c = _col
                Case Else : Return c >= Math.Min(_col, _colSel) AndAlso c <= Math.Max(_col, _colSel)
            End Select
        End Function

        Private Sub DrawCell(g As Graphics, r As Integer, c As Integer, rc As Rectangle)
            Dim st = StyleAt(r, c), isFixed = r < Rows.Fixed OrElse c < Cols.Fixed
            Dim back = st.BackColor, fore = st.ForeColor
            ' Selected cells always use the system highlight colours. C1FlexGrid draws them with
            ' its Styles.Highlight style.
            If IsSelected(r, c) Then back = SystemColors.Highlight : fore = SystemColors.HighlightText
            If back.A > 0 Then
                Using b As New SolidBrush(back) : g.FillRectangle(b, rc) : End Using
            End If
            Dim dt = Cols.L(c).DataType
            If Not isFixed AndAlso dt Is GetType(Boolean) AndAlso String.IsNullOrEmpty(Cols.L(c).ComboList) Then
                Dim v = GetData(r, c), chk = v IsNot Nothing AndAlso Not IsDBNull(v) AndAlso TypeOf v Is Boolean AndAlso CBool(v)
                Dim bx As New Rectangle(rc.X + (rc.Width - 13) \ 2, rc.Y + (rc.Height - 13) \ 2, 13, 13)
                If v IsNot Nothing AndAlso Not IsDBNull(v) AndAlso Not TypeOf v Is Boolean Then
                    DrawText(g, GetDataDisplay(r, c), st, fore, rc)
                Else
                    ControlPaint.DrawCheckBox(g, bx, If(chk, ButtonState.Checked Or ButtonState.Flat, ButtonState.Flat))
                End If
            Else
                DrawText(g, GetDataDisplay(r, c), st, fore, rc)
            End If
            If back.A > 0 Then
                Using p As New Pen(If(isFixed, SystemColors.ControlDark, Color.FromArgb(208, 215, 229)))
                    g.DrawLine(p, rc.Right - 1, rc.Top, rc.Right - 1, rc.Bottom - 1)
                    g.DrawLine(p, rc.Left, rc.Bottom - 1, rc.Right - 1, rc.Bottom - 1)
                End Using
            End If
            If st.Border.Style <> BorderStyleEnum.None Then
                Using p As New Pen(If(st.Border.Color.IsEmpty, Color.Black, st.Border.Color))
                    g.DrawRectangle(p, rc.X, rc.Y, rc.Width - 2, rc.Height - 2)
                    If st.Border.Style = BorderStyleEnum.Double Then g.DrawRectangle(p, rc.X + 2, rc.Y + 2, rc.Width - 6, rc.Height - 6)
                End Using
            End If
            If FocusRect <> FocusRectEnum.None AndAlso r = _row AndAlso c = _col AndAlso ContainsFocus AndAlso SelectionMode <> SelectionModeEnum.Row Then
                ControlPaint.DrawFocusRectangle(g, New Rectangle(rc.X + 1, rc.Y + 1, rc.Width - 3, rc.Height - 3))
            End If
        End Sub

        Private Sub DrawText(g As Graphics, s As String, st As CellStyle, fore As Color, rc As Rectangle)
            If s = "" Then Return
            Using sf As New StringFormat(StringFormatFlags.NoWrap), b As New SolidBrush(fore)
                sf.Trimming = StringTrimming.EllipsisCharacter
                Dim a = CInt(st.TextAlign)
                sf.Alignment = If(a <= 2, StringAlignment.Near, If(a <= 5, StringAlignment.Center, StringAlignment.Far))
                sf.LineAlignment = If(a Mod 3 = 0, StringAlignment.Near, If(a Mod 3 = 1, StringAlignment.Center, StringAlignment.Far))
                g.DrawString(s, st.Font, b, New RectangleF(rc.X + 2, rc.Y, rc.Width - 5, rc.Height), sf)
            End Using
        End Sub

        '---------------------------------------------------------------- mouse and keys
        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            EndEdit(True)
            If CanFocus AndAlso Not Focused Then Focus()
            Dim ec = If(e.Button = MouseButtons.Left, EdgeAt(e.X, e.Y), -1)
            If ec >= 0 Then
                resizing = ec : resizeX = e.X : resizeW = Cols.L(ec).Width
            Else
                Dim r, c As Integer
                If HitTest(e.X, e.Y, r, c) AndAlso r >= Rows.Fixed AndAlso c >= Cols.Fixed Then
                    If (ModifierKeys And Keys.Shift) <> 0 AndAlso _row >= 0 AndAlso SelectionMode <> SelectionModeEnum.Cell AndAlso SelectionMode <> SelectionModeEnum.Row Then
                        SetSel(_row, _col, r, c)
                    Else
                        SetSel(r, c, r, c)
                        ' A click on a check box cell toggles it.
                        If e.Button = MouseButtons.Left AndAlso IsCheck(c) Then StartEdit(" ")
                    End If
                End If
            End If
            MyBase.OnMouseDown(e)
        End Sub
        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            If resizing >= 0 Then
                Cols.L(resizing).Width = Math.Max(1, resizeW + e.X - resizeX)
            ElseIf e.Button = MouseButtons.None AndAlso AllowResizing <> AllowResizingEnum.None Then
                System.Windows.Forms.Cursor.Current = If(EdgeAt(e.X, e.Y) >= 0, Cursors.VSplit, Cursor)
            End If
            MyBase.OnMouseMove(e)
        End Sub
        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            If resizing >= 0 Then
                Dim c = resizing
                resizing = -1
                If Cols.L(c).Width <> resizeW Then RaiseEvent AfterResizeColumn(Me, New RowColEventArgs(-1, c))
            End If
            MyBase.OnMouseUp(e)
        End Sub
        Protected Overrides Sub OnDoubleClick(e As EventArgs)
            MyBase.OnDoubleClick(e)
            Dim p = PointToClient(MousePosition), r, c As Integer
            If HitTest(p.X, p.Y, r, c) AndAlso r = _row AndAlso c = _col AndAlso Not IsCheck(c) Then StartEdit(Nothing)
        End Sub
        Protected Overrides Sub OnMouseWheel(e As MouseEventArgs)
            topRow -= Math.Sign(e.Delta) * 3
            Changed()
            MyBase.OnMouseWheel(e)
        End Sub
        Protected Overrides Sub OnGotFocus(e As EventArgs)
            Invalidate()
            MyBase.OnGotFocus(e)
        End Sub
        Protected Overrides Sub OnLostFocus(e As EventArgs)
            Invalidate()
            MyBase.OnLostFocus(e)
        End Sub
        Protected Overrides Sub OnResize(e As EventArgs)
            Changed()
            MyBase.OnResize(e)
        End Sub

        Protected Overrides Function IsInputKey(k As Keys) As Boolean
            Select Case k And Keys.KeyCode
                Case Keys.Up, Keys.Down, Keys.Left, Keys.Right, Keys.PageUp, Keys.PageDown, Keys.Home, Keys.End, Keys.F2
                    Return True
            End Select
            Return MyBase.IsInputKey(k)
        End Function
        ' Enter/Escape/Tab reach the grid before the form: they end an edit, and Enter starts one.
        Protected Overrides Function ProcessDialogKey(k As Keys) As Boolean
            Dim kc = k And Keys.KeyCode
            If edCtl IsNot Nothing AndAlso (kc = Keys.Enter OrElse kc = Keys.Escape OrElse kc = Keys.Tab) Then
                EndEdit(kc <> Keys.Escape)
                Return True
            End If
            ' Enter on an editable cell opens the editor here. C1FlexGrid by default moves the
            ' cursor down on Enter, following its KeyActionEnter setting.
            If kc = Keys.Enter AndAlso Focused AndAlso CanEdit(_row, _col) Then
                StartEdit(Nothing)
                Return True
            End If
            Return MyBase.ProcessDialogKey(k)
        End Function
        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If e.Handled Then Return
            Dim r = _row, c = _col, vis = VisibleRows()
            Select Case e.KeyCode
                Case Keys.Up : r -= 1
                Case Keys.Down : r += 1
                Case Keys.PageUp : r -= vis
                Case Keys.PageDown : r += vis
                Case Keys.Left : c -= 1
                Case Keys.Right : c += 1
                Case Keys.Home : c = FirstCol()
                Case Keys.End : c = Cols.Count - 1
                Case Keys.F2 : StartEdit(Nothing) : Return
                Case Else : Return
            End Select
            If r < Rows.Fixed Then r = If(Rows.Count > Rows.Fixed, Rows.Fixed, -1)
            If r >= Rows.Count Then r = Rows.Count - 1
            c = Math.Max(Cols.Fixed, Math.Min(c, Cols.Count - 1))
            If e.Shift AndAlso SelectionMode <> SelectionModeEnum.Cell AndAlso SelectionMode <> SelectionModeEnum.Row AndAlso _row >= 0 Then
                SetSel(_row, _col, r, c)
            Else
                SetSel(r, c, r, c)
            End If
            e.Handled = True
        End Sub
        ' A character typed on an editable cell is the grid's (OnKeyPress starts the edit), not a form's mnemonic.
        Protected Overrides Function IsInputChar(ch As Char) As Boolean
            Return CanEdit(_row, _col) OrElse MyBase.IsInputChar(ch)
        End Function
        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            MyBase.OnKeyPress(e)
            If Not e.Handled AndAlso edCtl Is Nothing AndAlso (e.KeyChar = " "c OrElse Not Char.IsControl(e.KeyChar)) Then
                e.Handled = True
                StartEdit(e.KeyChar.ToString)
            End If
        End Sub

        '---------------------------------------------------------------- editing
        Private Function CanEdit(r As Integer, c As Integer) As Boolean
            Return AllowEditing AndAlso r >= Rows.Fixed AndAlso r < Rows.Count AndAlso c >= Cols.Fixed AndAlso c < Cols.Count AndAlso
                   Rows.L(r).AllowEditing AndAlso Cols.L(c).AllowEditing AndAlso Cols.L(c).Visible
        End Function

        Private Function IsCheck(c As Integer) As Boolean
            Return Cols.L(c).Editor Is Nothing AndAlso String.IsNullOrEmpty(Cols.L(c).ComboList) AndAlso Cols.L(c).DataType Is GetType(Boolean)
        End Function

        ' Shows the column's editor (its Editor control, a list for ComboList, or a text box) over the cursor cell.
        Private Sub StartEdit(first As String)
            If edCtl IsNot Nothing OrElse Not CanEdit(_row, _col) Then Return
            Dim r = _row, c = _col, cl = Cols.L(c)
            If IsCheck(c) Then
                If first IsNot Nothing AndAlso first <> " " Then Return
                Dim v = GetData(r, c)
                SetData(r, c, Not (v IsNot Nothing AndAlso Not IsDBNull(v) AndAlso CBool(v)))
                RaiseEvent AfterEdit(Me, New RowColEventArgs(r, c))
                Return
            End If
            ShowCell(r, c)
            Dim ctl = cl.Editor, txt = If(first, GetDataDisplay(r, c))
            If ctl Is Nothing AndAlso Not String.IsNullOrEmpty(cl.ComboList) Then
                If edCb Is Nothing Then edCb = New ComboBox With {.Visible = False}
                edCb.DropDownStyle = If(cl.ComboList.StartsWith("|"), ComboBoxStyle.DropDown, ComboBoxStyle.DropDownList)
                edCb.Items.Clear()
                For Each s In cl.ComboList.Split("|"c)
                    If s <> "" Then edCb.Items.Add(s)
                Next
                ctl = edCb
            ElseIf ctl Is Nothing Then
                If edTb Is Nothing Then edTb = New TextBox With {.Visible = False, .BorderStyle = System.Windows.Forms.BorderStyle.None}
                ctl = edTb
            End If
            edCtl = ctl : edR = r : edC = c
            If ctl.Parent IsNot Me Then ctl.Parent = Me
            Dim cb = TryCast(ctl, ComboBox)
            If cb IsNot Nothing AndAlso cb.DropDownStyle = ComboBoxStyle.DropDownList Then
                cb.SelectedIndex = cb.FindStringExact(txt)
            Else
                ' A control with a Value property (date edit, drop-down) gets the value, others the text.
                Dim v = GetData(r, c), done = False
                If first Is Nothing AndAlso cb Is Nothing AndAlso Not TypeOf ctl Is TextBoxBase AndAlso v IsNot Nothing AndAlso Not IsDBNull(v) Then
                    Try
                        Dim p = ctl.GetType().GetProperty("Value")
                        If p IsNot Nothing AndAlso p.CanWrite Then p.SetValue(ctl, v, Nothing) : done = True
                    Catch
                    End Try
                End If
                If Not done Then
                    Try : ctl.Text = txt : Catch : End Try
                End If
            End If
            Dim rc = CellRect(r, c)
            ctl.SetBounds(rc.X, rc.Y, Math.Max(rc.Width - 1, 20), Math.Max(rc.Height - 1, 10))
            ctl.Visible = True
            ctl.BringToFront()
            AddHandler ctl.TextChanged, AddressOf EditorChanged
            AddHandler ctl.Leave, AddressOf EditorLeft
            If cb IsNot Nothing Then AddHandler cb.SelectionChangeCommitted, AddressOf EditorPicked
            If TypeOf ctl Is C1.Win.C1Input.C1TextBox Then AddHandler DirectCast(ctl, C1.Win.C1Input.C1TextBox).Picked, AddressOf EditorPicked
            ctl.Focus()
            Dim tb = TryCast(ctl, TextBoxBase)
            If tb IsNot Nothing Then
                If first IsNot Nothing Then tb.SelectionStart = tb.TextLength Else tb.SelectAll()
            End If
        End Sub

        Private Sub EditorChanged(sender As Object, e As EventArgs)
            If sender Is edCtl Then RaiseEvent ChangeEdit(Me, EventArgs.Empty)
        End Sub
        Private Sub EditorPicked(sender As Object, e As EventArgs)
            If sender Is edCtl Then
                RaiseEvent ChangeEdit(Me, EventArgs.Empty)
                BeginInvoke(New MethodInvoker(Sub() If sender Is edCtl Then EndEdit(True) : Focus()))
            End If
        End Sub
        ' Focus left the editor: commit, unless a pop-up of the editor (drop-down form, dialog) is now active.
        Private Sub EditorLeft(sender As Object, e As EventArgs)
            If Not IsHandleCreated Then Return
            BeginInvoke(New MethodInvoker(Sub()
                                              Dim ctl = TryCast(sender, Control)
                                              If ctl Is Nothing OrElse ctl IsNot edCtl OrElse ctl.ContainsFocus Then Return
                                              Dim af = Form.ActiveForm
                                              If af Is Nothing OrElse af Is FindForm() OrElse af Is TopLevelControl Then EndEdit(True)
                                          End Sub))
        End Sub

        Private Shared Function EditorValue(ctl As Control) As Object
            If TypeOf ctl Is ComboBox OrElse TypeOf ctl Is TextBoxBase Then Return ctl.Text
            Try
                Dim p = ctl.GetType().GetProperty("Value")
                If p IsNot Nothing AndAlso p.CanRead Then
                    Dim v = p.GetValue(ctl, Nothing)
                    If v IsNot Nothing AndAlso Not IsDBNull(v) AndAlso v.ToString <> "" Then Return v
                End If
            Catch
            End Try
            Return ctl.Text
        End Function

        ' Ends an edit; with commit the editor's value goes into the cell and AfterEdit is raised.
        Private Sub EndEdit(commit As Boolean)
            Dim ctl = edCtl
            If ctl Is Nothing Then Return
            edCtl = Nothing
            RemoveHandler ctl.TextChanged, AddressOf EditorChanged
            RemoveHandler ctl.Leave, AddressOf EditorLeft
            If TypeOf ctl Is ComboBox Then RemoveHandler DirectCast(ctl, ComboBox).SelectionChangeCommitted, AddressOf EditorPicked
            If TypeOf ctl Is C1.Win.C1Input.C1TextBox Then RemoveHandler DirectCast(ctl, C1.Win.C1Input.C1TextBox).Picked, AddressOf EditorPicked
            If commit AndAlso edR < Rows.Count AndAlso edC < Cols.Count Then
                Try
                    SetData(edR, edC, EditorValue(ctl))
                Catch ex As Exception
                    commit = False
                End Try
            End If
            Dim hadFocus = ctl.ContainsFocus
            If hadFocus Then Focus()
            ctl.Visible = False
            Invalidate()
            If commit Then RaiseEvent AfterEdit(Me, New RowColEventArgs(edR, edC))
        End Sub
    End Class
End Namespace
