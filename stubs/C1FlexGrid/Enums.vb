' Stand-in for the enums of ComponentOne C1.Win.C1FlexGrid (only the ones the program names).
Namespace C1.Win.C1FlexGrid
    ''' <summary>
    ''' This stub's AggregateEnum has only None and Sum, while C1FlexGrid's also offers further
    ''' aggregates such as Count, Average, Max and Min, so code naming those will not compile
    ''' against it.
    ''' </summary>
    Public Enum AggregateEnum
        None = 0
        Sum = 1
    End Enum
    <Flags()> Public Enum AggregateFlags
        None = 0
    End Enum
    Public Enum AllowDraggingEnum
        None = 0
        Columns = 1
        Rows = 2
        Both = 3
    End Enum
    Public Enum AllowResizingEnum
        None = 0
        Columns = 1
        Rows = 2
        Both = 3
    End Enum
    Public Enum AllowSortingEnum
        None = 0
        SingleColumn = 1
        MultiColumn = 2
    End Enum
    Public Enum BorderStyleEnum
        None = 0
        Flat = 1
        [Double] = 2
        Raised = 3
        Inset = 4
    End Enum
    <Flags()> Public Enum ClearFlags
        Content = 1
        Style = 2
        UserData = 4
        All = 7
    End Enum
    Public Enum DropModeEnum
        None = 0
        Manual = 1
    End Enum
    <Flags()> Public Enum FileFlags
        None = 0
        IncludeFixedCells = 1
    End Enum
    Public Enum FileFormatEnum
        TextComma = 0
        TextTab = 1
    End Enum
    Public Enum FocusRectEnum
        None = 0
        Light = 1
        Heavy = 2
        Solid = 3
        Raised = 4
        Inset = 5
    End Enum
    Public Enum HighLightEnum
        Never = 0
        Always = 1
        WithFocus = 2
    End Enum
    Public Enum SelectionModeEnum
        [Default] = 0
        Cell = 1
        CellRange = 2
        Row = 3
        RowRange = 4
        Column = 5
        ColumnRange = 6
        ListBox = 7
    End Enum
    Public Enum ShowThemedHeadersEnum
        None = 0
        [True] = 1
        Columns = 1
        Rows = 2
        Both = 3
    End Enum
    <Flags()> Public Enum StyleElementFlags
        None = 0
        Font = 1
        BackColor = 2
        ForeColor = 4
        TextAlign = 8
        Border = 16
        All = 31
    End Enum
    Public Enum TextAlignEnum
        LeftTop = 0
        LeftCenter = 1
        LeftBottom = 2
        CenterTop = 3
        CenterCenter = 4
        CenterBottom = 5
        RightTop = 6
        RightCenter = 7
        RightBottom = 8
        GeneralTop = 9
        GeneralCenter = 10
        GeneralBottom = 11
    End Enum
    Public Enum VisualStyle
        Custom = 0
        System = 1
        Office2007Blue = 2
        Office2007Silver = 3
        Office2007Black = 4
        Office2010Blue = 5
    End Enum
End Namespace

Namespace C1.Win.C1FlexGrid.Util.BaseControls
    Public Enum BorderStyleEnum
        None = 0
        FixedSingle = 1
        Fixed3D = 2
        XpThemes = 3
    End Enum
End Namespace
