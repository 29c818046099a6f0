' Stand-in for ComponentOne C1.Win.C1FlexGrid: cell styles, rows, columns, ranges and event
' arguments of the grid (written from how the program calls them).
Imports System.Data
Namespace C1.Win.C1FlexGrid

    Public Class CellBorder
        Public Property Style As BorderStyleEnum = BorderStyleEnum.None
        Public Property Color As Color = Color.Empty
        Public Property Width As Integer = 1
    End Class

    ' Elements left empty (Color.Empty, Nothing, GeneralCenter) come from the next level:
    ' cell -> row -> column -> grid.
    Public Class CellStyle
        Private ReadOnly _name As String
        Public Property BackColor As Color = Color.Empty
        Public Property ForeColor As Color = Color.Empty
        Public Property Font As Font
        Public Property TextAlign As TextAlignEnum = TextAlignEnum.GeneralCenter
        Public Property Border As New CellBorder
        Public Property DataType As Type
        Public Property Format As String
        Public Sub New(name As String)
            _name = If(name, "")
        End Sub
        Public ReadOnly Property Name As String
            Get
                Return _name
            End Get
        End Property
        Public Sub Clear(flags As StyleElementFlags)
            If (flags And StyleElementFlags.BackColor) <> 0 Then BackColor = Color.Empty
            If (flags And StyleElementFlags.ForeColor) <> 0 Then ForeColor = Color.Empty
            If (flags And StyleElementFlags.Font) <> 0 Then Font = Nothing
            If (flags And StyleElementFlags.TextAlign) <> 0 Then TextAlign = TextAlignEnum.GeneralCenter
            If (flags And StyleElementFlags.Border) <> 0 Then Border = New CellBorder
        End Sub
        Public Sub Clear()
            Clear(StyleElementFlags.All)
        End Sub
        ' Takes over from s every element not set here.
        Friend Sub Fill(s As CellStyle)
            If s Is Nothing Then Return
            If BackColor.IsEmpty Then BackColor = s.BackColor
            If ForeColor.IsEmpty Then ForeColor = s.ForeColor
            If Font Is Nothing Then Font = s.Font
            ' GeneralCenter counts as unset here, and so does a border style of None on the next
            ' line, so a style given GeneralCenter on purpose still takes the parent's alignment;
            ' C1FlexGrid instead records which elements a style defines (its DefinedElements).
            If TextAlign = TextAlignEnum.GeneralCenter Then TextAlign = s.TextAlign
            If Border.Style = BorderStyleEnum.None Then Border = New CellBorder With {.Style = s.Border.Style, .Color = s.Border.Color, .Width = s.Border.Width}
            If DataType Is Nothing Then DataType = s.DataType
            If String.IsNullOrEmpty(Format) Then Format = s.Format
        End Sub
    End Class

    Public Class CellStyleCollection
        ''' <summary>
        ''' The dictionary starts empty, so looking up Normal, Fixed, Highlight or any other
        ''' built-in style name gives Nothing in this stub, whereas C1FlexGrid's Styles always holds
        ''' those built-in styles.
        ''' </summary>
        Private ReadOnly d As New Dictionary(Of String, CellStyle)(StringComparer.OrdinalIgnoreCase)
        ' Adding a name that exists gives back the existing style.
        Public Function Add(name As String) As CellStyle
            Dim s As CellStyle = Nothing
            If Not d.TryGetValue(name, s) Then
                s = New CellStyle(name)
                d(name) = s
            End If
            Return s
        End Function
        Default Public ReadOnly Property Item(name As String) As CellStyle
            Get
                Dim s As CellStyle = Nothing
                d.TryGetValue(name, s)
                Return s
            End Get
        End Property
        Public Function Contains(name As String) As Boolean
            Return d.ContainsKey(name)
        End Function
        Public ReadOnly Property Count As Integer
            Get
                Return d.Count
            End Get
        End Property
    End Class

    Public Class RowCol
        Friend g As C1FlexGrid
        Friend idx As Integer
        Friend st As CellStyle
        Private _vis As Boolean = True
        Private _ed As Control
        Public Property AllowEditing As Boolean = True
        Public Property DataType As Type
        Public Property Format As String
        Public Property ComboList As String
        Public Property UserData As Object
        Public ReadOnly Property Index As Integer
            Get
                Return idx
            End Get
        End Property
        Public Property Visible As Boolean
            Get
                Return _vis
            End Get
            Set(v As Boolean)
                _vis = v
                g.Changed()
            End Set
        End Property
        ' A control used as cell editor is hidden until the grid shows it over a cell.
        Public Property Editor As Control
            Get
                Return _ed
            End Get
            Set(v As Control)
                _ed = v
                If v IsNot Nothing Then v.Visible = False
            End Set
        End Property
        Public Property Style As CellStyle
            Get
                Return st
            End Get
            Set(v As CellStyle)
                st = v
                g.Invalidate()
            End Set
        End Property
        Public ReadOnly Property StyleNew As CellStyle
            Get
                If st Is Nothing OrElse st.Name <> "" Then
                    Dim s As New CellStyle("")
                    s.Fill(st)
                    st = s
                End If
                g.Invalidate()
                Return st
            End Get
        End Property
    End Class

    Public Class Row
        Inherits RowCol
        Friend data As New Dictionary(Of Column, Object)
        Friend cells As New Dictionary(Of Column, CellStyle)
        Friend drow As DataRow
        Friend Sub New(grid As C1FlexGrid)
            g = grid
        End Sub
        ' Object keys are resolved at run time by late binding, so both indexers are public.
        Default Public Property Item(col As Integer) As Object
            Get
                Return g.GetData(idx, col)
            End Get
            Set(v As Object)
                g.SetData(idx, col, v)
            End Set
        End Property
        Default Public Property Item(colName As String) As Object
            Get
                Return g.GetData(idx, g.Cols.Find(colName))
            End Get
            Set(v As Object)
                g.SetData(idx, g.Cols.Find(colName), v)
            End Set
        End Property
        Public Sub Move(newIndex As Integer)
            g.Rows.Move(idx, newIndex)
        End Sub
        Public ReadOnly Property DataSource As Object
            Get
                ' Gives the DataRow behind the row; C1FlexGrid gives the data source's item for
                ' the row, which for a bound DataTable is a DataRowView rather than a DataRow.
                Return drow
            End Get
        End Property
    End Class

    Public Class Column
        Inherits RowCol
        Friend field As String
        Private _name As String = "", _cap As String = "", _w As Integer = -1
        Public Property TextAlignFixed As TextAlignEnum = TextAlignEnum.GeneralCenter
        Friend Sub New(grid As C1FlexGrid)
            g = grid
        End Sub
        ' A bound column named after another field of the data source shows that field.
        Public Property Name As String
            Get
                Return _name
            End Get
            Set(v As String)
                _name = If(v, "")
                If field IsNot Nothing AndAlso g.BoundTable IsNot Nothing AndAlso g.BoundTable.Columns.Contains(_name) Then field = _name
            End Set
        End Property
        ' The text of header cell (0, c).
        Public Property Caption As String
            Get
                Return _cap
            End Get
            Set(v As String)
                _cap = If(v, "")
                g.Invalidate()
            End Set
        End Property
        Public Property Width As Integer
            Get
                Return If(_w < 0, g.Cols.DefaultSize, _w)
            End Get
            Set(v As Integer)
                _w = v
                g.Changed()
            End Set
        End Property
        Public ReadOnly Property WidthDisplay As Integer
            Get
                Return If(Visible, Width, 0)
            End Get
        End Property
        Public Property TextAlign As TextAlignEnum
            Get
                Return If(st Is Nothing, TextAlignEnum.GeneralCenter, st.TextAlign)
            End Get
            Set(v As TextAlignEnum)
                StyleNew.TextAlign = v
            End Set
        End Property
        Public ReadOnly Property StyleDisplay As CellStyle
            Get
                Return g.StyleAt(-1, idx)
            End Get
        End Property
    End Class

    Public Class RowCollection
        Implements IEnumerable
        Friend g As C1FlexGrid
        Friend L As New List(Of Row)
        Private _fixed As Integer = 1, _def As Integer = 18
        Public Property MinSize As Integer
        Public Property MaxSize As Integer
        Public Property Frozen As Integer
        Friend Sub New(grid As C1FlexGrid)
            g = grid
            ' The stub starts with one row, the fixed header, and no columns, with Cols.Fixed at
            ' 0; C1FlexGrid starts with 50 rows and 10 columns, one of each fixed.
            L.Add(New Row(g))
        End Sub
        Public Property DefaultSize As Integer
            Get
                Return _def
            End Get
            Set(v As Integer)
                _def = v
                g.Changed()
            End Set
        End Property
        ' Number of header rows at the top (row 0 shows the column captions).
        Public Property Fixed As Integer
            Get
                Return _fixed
            End Get
            Set(v As Integer)
                _fixed = v
                g.Restructure(L.Count)
            End Set
        End Property
        ' Count includes the fixed rows. A bound grid takes its count from the data.
        Public Property Count As Integer
            Get
                Return L.Count
            End Get
            Set(v As Integer)
                If g.IsBound Then Return
                Dim old = L.Count
                If v < L.Count Then L.RemoveRange(Math.Max(v, 0), L.Count - Math.Max(v, 0))
                While L.Count < v
                    L.Add(New Row(g))
                End While
                g.Restructure(old)
            End Set
        End Property
        Default Public ReadOnly Property Item(index As Integer) As Row
            Get
                Return L(index)
            End Get
        End Property
        Public Function Add() As Row
            Return Insert(L.Count)
        End Function
        Public Function Insert(index As Integer) As Row
            Dim old = L.Count, r As New Row(g)
            L.Insert(index, r)
            g.Restructure(old)
            Return r
        End Function
        Public Sub Remove(index As Integer)
            g.RemoveRow(index)
        End Sub
        Public Sub Move(oldIndex As Integer, newIndex As Integer)
            Dim r = L(oldIndex)
            L.RemoveAt(oldIndex)
            L.Insert(Math.Max(0, Math.Min(newIndex, L.Count)), r)
            g.Restructure(L.Count)
            g.MovedRow(oldIndex, r.idx)
        End Sub
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return L.GetEnumerator()
        End Function
    End Class

    Public Class ColumnCollection
        Implements IEnumerable
        Friend g As C1FlexGrid
        Friend L As New List(Of Column)
        Private _fixed, _frozen As Integer, _def As Integer = 75
        Friend Sub New(grid As C1FlexGrid)
            g = grid
        End Sub
        Public Property DefaultSize As Integer
            Get
                Return _def
            End Get
            Set(v As Integer)
                _def = v
                g.Changed()
            End Set
        End Property
        Public Property Fixed As Integer
            Get
                Return _fixed
            End Get
            Set(v As Integer)
                _fixed = v
                g.Changed()
            End Set
        End Property
        ' Number of columns (after the fixed ones) that stay put when scrolling sideways.
        Public Property Frozen As Integer
            Get
                Return _frozen
            End Get
            Set(v As Integer)
                _frozen = Math.Max(0, v)
                g.Changed()
            End Set
        End Property
        Public Property Count As Integer
            Get
                Return L.Count
            End Get
            Set(v As Integer)
                If v < L.Count Then L.RemoveRange(Math.Max(v, 0), L.Count - Math.Max(v, 0))
                While L.Count < v
                    L.Add(New Column(g))
                End While
                g.Restructure(g.Rows.Count)
            End Set
        End Property
        Default Public ReadOnly Property Item(index As Integer) As Column
            Get
                Return L(index)
            End Get
        End Property
        Default Public ReadOnly Property Item(name As String) As Column
            Get
                Return L(Find(name))
            End Get
        End Property
        Public Function IndexOf(name As String) As Integer
            For i = 0 To L.Count - 1
                If String.Equals(L(i).Name, name, StringComparison.OrdinalIgnoreCase) Then Return i
            Next
            Return -1
        End Function
        Friend Function Find(name As String) As Integer
            Dim i = IndexOf(name)
            If i < 0 Then Throw New ArgumentException("列 """ & name & """ 不存在。")
            Return i
        End Function
        Public Function Contains(name As String) As Boolean
            Return IndexOf(name) >= 0
        End Function
        Public Function Add() As Column
            Return Insert(L.Count)
        End Function
        Public Function Insert(index As Integer) As Column
            Dim c As New Column(g)
            L.Insert(index, c)
            g.Restructure(g.Rows.Count)
            Return c
        End Function
        Public Sub Remove(index As Integer)
            L.RemoveAt(index)
            g.Restructure(g.Rows.Count)
        End Sub
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return L.GetEnumerator()
        End Function
    End Class

    Public Class CellRange
        Private ReadOnly g As C1FlexGrid
        Public r1, c1, r2, c2 As Integer
        Friend Sub New(grid As C1FlexGrid, row1 As Integer, col1 As Integer, row2 As Integer, col2 As Integer)
            g = grid : r1 = row1 : c1 = col1 : r2 = row2 : c2 = col2
        End Sub
        Public ReadOnly Property TopRow As Integer
            Get
                Return Math.Min(r1, r2)
            End Get
        End Property
        Public ReadOnly Property BottomRow As Integer
            Get
                Return Math.Max(r1, r2)
            End Get
        End Property
        Public ReadOnly Property LeftCol As Integer
            Get
                Return Math.Min(c1, c2)
            End Get
        End Property
        Public ReadOnly Property RightCol As Integer
            Get
                Return Math.Max(c1, c2)
            End Get
        End Property
        Public ReadOnly Property IsValid As Boolean
            Get
                ' Only r1 and c1 are checked against zero, so a range with a negative r2 or c2
                ' still counts as valid in this stub; C1FlexGrid's IsValid requires every corner
                ' of the range to lie inside the grid.
                Return r1 >= 0 AndAlso c1 >= 0 AndAlso BottomRow < g.Rows.Count AndAlso RightCol < g.Cols.Count
            End Get
        End Property
        Public Property Data As Object
            Get
                Return g.GetData(r1, c1)
            End Get
            Set(v As Object)
                For r = TopRow To BottomRow
                    For c = LeftCol To RightCol
                        g.SetData(r, c, v)
                    Next
                Next
            End Set
        End Property
        ' The style of the first cell; setting it gives every cell of the range that style.
        Public Property Style As CellStyle
            Get
                Return g.GetCellStyle(r1, c1)
            End Get
            Set(v As CellStyle)
                For r = TopRow To BottomRow
                    For c = LeftCol To RightCol
                        g.SetCellStyle(r, c, v)
                    Next
                Next
            End Set
        End Property
        ' A style of the range's own, made on first use (a copy of a named style the cell had).
        Public ReadOnly Property StyleNew As CellStyle
            Get
                Dim s = g.GetCellStyle(r1, c1)
                If s Is Nothing OrElse s.Name <> "" OrElse (r1 <> r2 OrElse c1 <> c2) Then
                    Dim n As New CellStyle("")
                    n.Fill(s)
                    s = n
                    Style = s
                End If
                Return s
            End Get
        End Property
        Public Sub Clear(flags As ClearFlags)
            g.Clear(flags, r1, c1, r2, c2)
        End Sub
    End Class

    Public Class RowColEventArgs
        Inherits EventArgs
        Private ReadOnly _r, _c As Integer
        Public Property Cancel As Boolean
        Public Sub New(row As Integer, col As Integer)
            _r = row : _c = col
        End Sub
        Public ReadOnly Property Row As Integer
            Get
                Return _r
            End Get
        End Property
        Public ReadOnly Property Col As Integer
            Get
                Return _c
            End Get
        End Property
    End Class

    Public Class RangeEventArgs
        Inherits EventArgs
        Private ReadOnly _old As CellRange
        ''' <summary>
        ''' newRange is dropped and there is no NewRange property, unlike C1FlexGrid's
        ''' RangeEventArgs, which exposes both the old and the new range.
        ''' </summary>
        Public Sub New(oldRange As CellRange, newRange As CellRange)
            _old = oldRange
        End Sub
        Public ReadOnly Property OldRange As CellRange
            Get
                Return _old
            End Get
        End Property
    End Class

    Public Delegate Sub RowColEventHandler(sender As Object, e As RowColEventArgs)
    Public Delegate Sub RangeEventHandler(sender As Object, e As RangeEventArgs)
End Namespace
