' Stand-in for ComponentOne C1.Win.C1Command bars (written from how the program calls them): the main menu
' is a MenuStrip, the toolbar a ToolStrip inside a dock panel, both showing their command links.
Imports System.ComponentModel

Namespace C1.Win.C1Command
    Public Class C1MainMenu
        Inherits MenuStrip
        Private ReadOnly _links As C1CommandLinks
        Public Property CommandHolder As C1CommandHolder
        Public Property VisualStyle As VisualStyle
        Public Property VisualStyleBase As VisualStyle
        Public Sub New()
            _links = New C1CommandLinks(True, Sub() C1CommandLinks.Fill(Items, _links))
        End Sub
        Public ReadOnly Property CommandLinks() As C1CommandLinks
            Get
                Return _links
            End Get
        End Property
    End Class

    Public Class C1ToolBar
        Inherits ToolStrip
        Private ReadOnly _links As C1CommandLinks
        Private _layout As ButtonLayoutEnum, _look As ButtonLookFlags = ButtonLookFlags.Image
        Public Property CommandHolder As C1CommandHolder
        Public Property ButtonWidth As Integer
        Public Property Movable As Boolean
        Public Property VisualStyle As VisualStyle
        Public Property VisualStyleBase As VisualStyle
        Public Sub New()
            MyBase.New(New ToolStripItem() {})
            GripStyle = ToolStripGripStyle.Hidden
            ' Placed in its dock panel where the designer puts it, not docked, so the dock's other
            ' controls (the report's month pickers) keep their place beside it.
            Dock = DockStyle.None
            _links = New C1CommandLinks(False, AddressOf Rebuild)
        End Sub
        Public ReadOnly Property CommandLinks() As C1CommandLinks
            Get
                Return _links
            End Get
        End Property
        Public Property ButtonLayoutHorz() As ButtonLayoutEnum
            Get
                Return _layout
            End Get
            Set(ByVal value As ButtonLayoutEnum)
                _layout = value : Rebuild()
            End Set
        End Property
        Public Property ButtonLookHorz() As ButtonLookFlags
            Get
                Return _look
            End Get
            Set(ByVal value As ButtonLookFlags)
                _look = value : Rebuild()
            End Set
        End Property
        Private Sub Rebuild()
            C1CommandLinks.Fill(Items, _links)
            For Each it As ToolStripItem In Items
                If TypeOf it Is ToolStripSeparator Then Continue For
                it.DisplayStyle = If(_look = ButtonLookFlags.Text, ToolStripItemDisplayStyle.Text, If(_look = ButtonLookFlags.Image, ToolStripItemDisplayStyle.Image, ToolStripItemDisplayStyle.ImageAndText))
                it.TextImageRelation = If(_layout = ButtonLayoutEnum.TextAfterImage, TextImageRelation.ImageBeforeText, TextImageRelation.ImageAboveText)
            Next
        End Sub
    End Class

    ' The panel holding toolbars, at the top of the form.
    Public Class C1CommandDock
        Inherits Panel
        Implements ISupportInitialize
        Public Property Id As Integer
        Public Sub New()
            Dock = DockStyle.Top
        End Sub
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace
