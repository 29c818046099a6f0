' Stand-in for ComponentOne C1.Win.C1Command topic bar (written from how the program calls it): pages with
' a caption and a list of links; a click on a link raises LinkClick with e.Link.
Imports System.Collections.ObjectModel
Imports System.ComponentModel

Namespace C1.Win.C1Command
    Public Delegate Sub C1TopicBarClickEventHandler(ByVal sender As Object, ByVal e As C1TopicBarClickEventArgs)
    Public Class C1TopicBarClickEventArgs
        Inherits EventArgs
        Private ReadOnly _link As C1TopicLink
        Public Sub New(ByVal link As C1TopicLink)
            _link = link
        End Sub
        Public ReadOnly Property Link() As C1TopicLink
            Get
                Return _link
            End Get
        End Property
    End Class

    Public Class C1TopicLink
        Inherits Component
        Private _text As String = ""
        Friend Page As C1TopicPage
        ''' <summary>
        ''' ToolTipText is only stored: no tooltip is attached to the link labels, so hovering a
        ''' link shows nothing, unlike C1TopicBar, which shows the link's tooltip text.
        ''' </summary>
        Public Property ToolTipText As String = ""
        Public Property Text() As String
            Get
                Return _text
            End Get
            Set(ByVal value As String)
                _text = value
                If Page IsNot Nothing Then Page.Changed()
            End Set
        End Property
    End Class

    Public Class C1TopicLinks
        Inherits Collection(Of C1TopicLink)
        Private ReadOnly _page As C1TopicPage
        Friend Sub New(ByVal page As C1TopicPage)
            _page = page
        End Sub
        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As C1TopicLink)
            item.Page = _page
            MyBase.InsertItem(index, item)
            _page.Changed()
        End Sub
    End Class

    Public Class C1TopicPage
        Inherits Component
        Private _text As String = ""
        Private ReadOnly _links As C1TopicLinks
        Friend Bar As C1TopicBar
        Public Property ImageList As ImageList
        Public Sub New()
            _links = New C1TopicLinks(Me)
        End Sub
        Public ReadOnly Property Links() As C1TopicLinks
            Get
                Return _links
            End Get
        End Property
        Public Property Text() As String
            Get
                Return _text
            End Get
            Set(ByVal value As String)
                _text = value : Changed()
            End Set
        End Property
        Friend Sub Changed()
            If Bar IsNot Nothing Then Bar.Rebuild()
        End Sub
    End Class

    Public Class C1TopicPages
        Inherits Collection(Of C1TopicPage)
        Private ReadOnly _bar As C1TopicBar
        Friend Sub New(ByVal bar As C1TopicBar)
            _bar = bar
        End Sub
        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As C1TopicPage)
            item.Bar = _bar
            MyBase.InsertItem(index, item)
            _bar.Rebuild()
        End Sub
    End Class

    ' A scrolling panel: each page is a caption followed by its links.
    Public Class C1TopicBar
        Inherits Panel
        Implements ISupportInitialize
        Private ReadOnly _pages As C1TopicPages
        Private _padding As New Padding(10)
        Public Property Align As HorizontalAlignment = HorizontalAlignment.Left
        Public Property ImageList As ImageList
        ''' <summary>
        ''' VisualStyle and VisualStyleBase are kept but never read, so the bar looks the same
        ''' whatever style is set, unlike C1TopicBar, whose look follows its visual style.
        ''' </summary>
        Public Property VisualStyle As VisualStyle
        Public Property VisualStyleBase As VisualStyle
        Public Event LinkClick As C1TopicBarClickEventHandler
        Public Sub New()
            _pages = New C1TopicPages(Me)
            AutoScroll = True
        End Sub
        Public ReadOnly Property Pages() As C1TopicPages
            Get
                Return _pages
            End Get
        End Property
        Public Property PagePadding() As Padding
            Get
                Return _padding
            End Get
            Set(ByVal value As Padding)
                _padding = value : Rebuild()
            End Set
        End Property

        Friend Sub Rebuild()
            SuspendLayout()
            While Controls.Count > 0
                Controls(0).Dispose()
            End While
            Dim y As Integer = _padding.Top, w As Integer = Math.Max(ClientSize.Width - _padding.Horizontal, 20)
            For Each p As C1TopicPage In _pages
                ' The caption is a plain label, so clicking it does nothing, unlike C1TopicBar,
                ' where a click on a page header collapses or expands that page.
                Dim head As New Label With {.Text = p.Text, .Location = New Point(_padding.Left, y), .Size = New Size(w, 24),
                    .Font = New Font(Font, FontStyle.Bold), .BackColor = SystemColors.ActiveCaption, .ForeColor = SystemColors.ActiveCaptionText,
                    .TextAlign = ContentAlignment.MiddleLeft, .Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right}
                Controls.Add(head)
                y += 28
                For Each l As C1TopicLink In p.Links
                    Dim link As C1TopicLink = l
                    Dim ll As New LinkLabel With {.Text = l.Text, .Tag = l, .Location = New Point(_padding.Left + 8, y), .Size = New Size(w - 8, 20),
                        .BackColor = Color.Transparent, .Anchor = head.Anchor}
                    ' Align is not applied: Mono's LinkLabel draws no text when it is centred (招聘菜单).
                    AddHandler ll.LinkClicked, Sub() RaiseEvent LinkClick(Me, New C1TopicBarClickEventArgs(link))
                    Controls.Add(ll)
                    y += 22
                Next
                y += _padding.Bottom
            Next
            ResumeLayout()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Rebuild()
        End Sub
    End Class
End Namespace
