' Stand-in for ComponentOne C1.Win.C1Command commands, links and the command holder (written from how
' the program calls them): a command shows on every menu/toolbar entry (link) bound to it, and a click on
' any of them, or PerformClick, raises Click with the link as e.CallerLink.
Imports System.Collections.ObjectModel
Imports System.ComponentModel

Namespace C1.Win.C1Command
    Public Enum VisualStyle
        Custom = 0
        System = 1
        Office2007Blue = 2
        Office2007Black = 3
        Office2007Silver = 4
        Office2010Blue = 5
    End Enum
    Public Enum ButtonLayoutEnum
        TextAfterImage = 0
        TextBelow = 1
        TextBelowImage = 2
    End Enum
    <Flags()> Public Enum ButtonLookFlags
        [Default] = 0
        Text = 1
        Image = 2
        TextAndImage = 3
    End Enum

    Public Delegate Sub ClickEventHandler(ByVal sender As Object, ByVal e As ClickEventArgs)
    Public Class ClickEventArgs
        Inherits EventArgs
        Private ReadOnly _link As C1CommandLink
        Public Sub New(ByVal link As C1CommandLink)
            _link = link
        End Sub
        Public ReadOnly Property CallerLink() As C1CommandLink
            Get
                Return _link
            End Get
        End Property
    End Class

    Public Class C1Command
        Inherits Component
        Friend ReadOnly Links As New List(Of C1CommandLink)
        Friend Holder As C1CommandHolder
        Private _text As String = "", _image As Image, _imageIndex As Integer = -1, _tip As String = ""
        Private _enabled As Boolean = True, _visible As Boolean = True, _checked As Boolean
        Public Property Name As String = ""
        Public Property CheckAutoToggle As Boolean
        ''' <summary>
        ''' ShowTextAsToolTip is never read: Sync always falls back to the entry's text when
        ''' ToolTipText is empty, even when this is set to False.
        ''' </summary>
        Public Property ShowTextAsToolTip As Boolean = True
        Public Event Click As ClickEventHandler

        Public Property Text() As String
            Get
                Return _text
            End Get
            Set(ByVal value As String)
                _text = value : Changed()
            End Set
        End Property
        Public Property Image() As Image
            Get
                Return _image
            End Get
            Set(ByVal value As Image)
                _image = value : Changed()
            End Set
        End Property
        Public Property ImageIndex() As Integer
            Get
                Return _imageIndex
            End Get
            Set(ByVal value As Integer)
                _imageIndex = value : Changed()
            End Set
        End Property
        Public Property ToolTipText() As String
            Get
                Return _tip
            End Get
            Set(ByVal value As String)
                _tip = value : Changed()
            End Set
        End Property
        Public Property Enabled() As Boolean
            Get
                Return _enabled
            End Get
            Set(ByVal value As Boolean)
                _enabled = value : Changed()
            End Set
        End Property
        Public Property Visible() As Boolean
            Get
                Return _visible
            End Get
            Set(ByVal value As Boolean)
                _visible = value : Changed()
            End Set
        End Property
        Public Property Checked() As Boolean
            Get
                Return _checked
            End Get
            Set(ByVal value As Boolean)
                _checked = value : Changed()
            End Set
        End Property

        ' The image shown: Image, else ImageIndex in the holder's ImageList.
        Friend Function ShownImage() As Image
            If _image IsNot Nothing Then Return _image
            If Holder IsNot Nothing AndAlso Holder.ImageList IsNot Nothing AndAlso _imageIndex >= 0 AndAlso _imageIndex < Holder.ImageList.Images.Count Then Return Holder.ImageList.Images(_imageIndex)
            Return Nothing
        End Function

        ' Brings every entry bound to this command up to date.
        Friend Overridable Sub Changed()
            For Each l As C1CommandLink In Links.ToArray()
                l.Sync()
            Next
        End Sub

        Public Sub PerformClick()
            Invoke(If(Links.Count > 0, Links(0), New C1CommandLink(Me)))
        End Sub

        Friend Sub Invoke(ByVal link As C1CommandLink)
            If CheckAutoToggle Then Checked = Not Checked
            RaiseEvent Click(Me, New ClickEventArgs(link))
        End Sub
    End Class

    ' A command with a submenu of links.
    Public Class C1CommandMenu
        Inherits C1Command
        Private ReadOnly _links As New C1CommandLinks(True, AddressOf Changed)
        ''' <summary>
        ''' HideNonRecentLinks is only stored and never read, so every link always shows; in the
        ''' C1Command library this option hides links that are not recent.
        ''' </summary>
        Public Property HideNonRecentLinks As Boolean
        ''' <summary>
        ''' ShowToolTips is only stored; entries get tooltips from Sync whatever its value, whereas
        ''' the library uses it to turn the menu's tooltips on or off.
        ''' </summary>
        Public Property ShowToolTips As Boolean
        ''' <summary>
        ''' VisualStyle and VisualStyleBase are only stored here, so no Office look is applied to
        ''' the menu, unlike the library, which restyles it.
        ''' </summary>
        Public Property VisualStyle As VisualStyle
        Public Property VisualStyleBase As VisualStyle
        Public ReadOnly Property CommandLinks() As C1CommandLinks
            Get
                Return _links
            End Get
        End Property
    End Class

    ' A right-click menu, attached to a control with C1CommandHolder.SetC1ContextMenu.
    Public Class C1ContextMenu
        Inherits C1CommandMenu
        Friend ReadOnly Strip As New ContextMenuStrip
        Public Sub New()
            AddHandler Strip.Opening, Sub() C1CommandLinks.Fill(Strip.Items, CommandLinks)
        End Sub
        Friend Overrides Sub Changed()
            MyBase.Changed()
            C1CommandLinks.Fill(Strip.Items, CommandLinks)
        End Sub
    End Class

    ' A menu listing the MDI child windows of the holder's form (or of its MDI parent).
    Public Class C1CommandMdiList
        Inherits C1Command
        ''' <summary>
        ''' DropDown is ignored: the window list always appears as a submenu of its entry, whereas
        ''' the library lists the windows inline in the parent menu when it is False.
        ''' </summary>
        Public Property DropDown As Boolean
        Friend Sub FillWindows(ByVal items As ToolStripItemCollection)
            items.Clear()
            Dim f As Form = If(Holder IsNot Nothing, Holder.Owner, Nothing)
            If f IsNot Nothing AndAlso Not f.IsMdiContainer Then f = f.MdiParent
            If f Is Nothing Then Return
            For Each c As Form In f.MdiChildren
                Dim child As Form = c
                Dim it As New ToolStripMenuItem(child.Text)
                it.Checked = child Is f.ActiveMdiChild
                AddHandler it.Click, Sub() child.Activate()
                items.Add(it)
            Next
        End Sub
    End Class

    ' One entry of a menu or toolbar, bound to a command.
    Public Class C1CommandLink
        Inherits Component
        Private _command As C1Command, _text As String, _delimiter As Boolean
        Friend Owner As C1CommandLinks
        Friend Item As ToolStripItem, Separator As ToolStripSeparator
        ''' <summary>
        ''' SortOrder and AlwaysRecent are only stored; links keep their collection order, and
        ''' recency plays no part.
        ''' </summary>
        Public Property SortOrder As Integer
        Public Property AlwaysRecent As Boolean
        Public Sub New()
        End Sub
        Friend Sub New(ByVal cmd As C1Command)
            _command = cmd
        End Sub

        Public Property Command() As C1Command
            Get
                Return _command
            End Get
            Set(ByVal value As C1Command)
                If _command IsNot Nothing Then _command.Links.Remove(Me)
                _command = value
                If value IsNot Nothing Then value.Links.Add(Me)
                ' An entry made before its command is known may be of the wrong kind (a button for a submenu).
                If Item IsNot Nothing AndAlso Owner IsNot Nothing AndAlso Not Owner.IsMenu AndAlso (TypeOf value Is C1CommandMenu) <> (TypeOf Item Is ToolStripDropDownItem) Then Item = Nothing
                If Owner IsNot Nothing Then Owner.Refresh() Else Sync()
            End Set
        End Property
        ' Own caption, else the command's.
        Public Property Text() As String
            Get
                If String.IsNullOrEmpty(_text) AndAlso _command IsNot Nothing Then Return _command.Text
                Return If(_text, "")
            End Get
            Set(ByVal value As String)
                _text = value : Sync()
            End Set
        End Property
        ' A separator before the entry.
        Public Property Delimiter() As Boolean
            Get
                Return _delimiter
            End Get
            Set(ByVal value As Boolean)
                _delimiter = value
                If Owner IsNot Nothing Then Owner.Refresh()
            End Set
        End Property

        ' The ToolStripItem showing this link, made on first use.
        Friend Function GetItem(ByVal menu As Boolean) As ToolStripItem
            If Item Is Nothing Then
                Dim sub1 As Boolean = TypeOf _command Is C1CommandMenu OrElse TypeOf _command Is C1CommandMdiList
                If menu Then
                    Item = New ToolStripMenuItem()
                ElseIf sub1 Then
                    Item = New ToolStripDropDownButton()
                Else
                    Item = New ToolStripButton()
                End If
                If sub1 Then AddHandler CType(Item, ToolStripDropDownItem).DropDownOpening, Sub() Sync()
                AddHandler Item.Click, AddressOf ItemClick
                Sync()
            End If
            Return Item
        End Function

        Private Sub ItemClick(ByVal sender As Object, ByVal e As EventArgs)
            Dim dd As ToolStripDropDownItem = TryCast(Item, ToolStripDropDownItem)
            If dd IsNot Nothing AndAlso dd.HasDropDownItems Then Return
            If _command IsNot Nothing AndAlso _command.Enabled Then _command.Invoke(Me)
        End Sub

        Friend Sub Sync()
            If Item Is Nothing Then Return
            Item.Text = Text
            If _command Is Nothing Then Return
            Item.Enabled = _command.Enabled
            Item.Available = _command.Visible
            If Separator IsNot Nothing Then Separator.Available = _command.Visible
            Item.Image = _command.ShownImage()
            Item.ToolTipText = If(_command.ToolTipText <> "", _command.ToolTipText, Text)
            If TypeOf Item Is ToolStripMenuItem Then CType(Item, ToolStripMenuItem).Checked = _command.Checked
            If TypeOf Item Is ToolStripButton Then CType(Item, ToolStripButton).Checked = _command.Checked
            Dim dd As ToolStripDropDownItem = TryCast(Item, ToolStripDropDownItem)
            If dd Is Nothing Then Return
            If TypeOf _command Is C1CommandMenu Then C1CommandLinks.Fill(dd.DropDownItems, CType(_command, C1CommandMenu).CommandLinks)
            If TypeOf _command Is C1CommandMdiList Then CType(_command, C1CommandMdiList).FillWindows(dd.DropDownItems)
        End Sub
    End Class

    ' The links of a menu or toolbar; tells its owner to rebuild when it changes.
    Public Class C1CommandLinks
        Inherits Collection(Of C1CommandLink)
        Friend ReadOnly IsMenu As Boolean
        Private ReadOnly _onChange As Action
        Friend Sub New(ByVal menu As Boolean, ByVal onChange As Action)
            IsMenu = menu : _onChange = onChange
        End Sub
        Public Sub AddRange(ByVal links As C1CommandLink())
            For Each l As C1CommandLink In links
                l.Owner = Me : Items.Add(l)
            Next
            Refresh()
        End Sub
        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As C1CommandLink)
            item.Owner = Me
            MyBase.InsertItem(index, item)
            Refresh()
        End Sub
        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            Items(index).Owner = Nothing
            MyBase.RemoveItem(index)
            Refresh()
        End Sub
        Friend Sub Refresh()
            _onChange()
        End Sub

        ' Puts the entries of links into items, a separator before each delimited one.
        Friend Shared Sub Fill(ByVal items As ToolStripItemCollection, ByVal links As C1CommandLinks)
            items.Clear()
            For Each l As C1CommandLink In links
                Dim it As ToolStripItem = l.GetItem(links.IsMenu)
                If l.Delimiter AndAlso items.Count > 0 Then
                    If l.Separator Is Nothing Then l.Separator = New ToolStripSeparator()
                    items.Add(l.Separator)
                End If
                items.Add(it)
                l.Sync()
            Next
        End Sub
    End Class

    Public Class C1Commands
        Inherits Collection(Of C1Command)
        Private ReadOnly _holder As C1CommandHolder
        Friend Sub New(ByVal holder As C1CommandHolder)
            _holder = holder
        End Sub
        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As C1Command)
            item.Holder = _holder
            MyBase.InsertItem(index, item)
            item.Changed()
        End Sub
    End Class

    ' Holds a form's commands and the ImageList their ImageIndex refers to.
    Public Class C1CommandHolder
        Inherits Component
        Implements ISupportInitialize
        Private ReadOnly _commands As C1Commands
        Private _imageList As ImageList
        Public Property Owner As Form
        ''' <summary>
        ''' VisualStyle is only stored; no bar or menu is restyled from it.
        ''' </summary>
        Public Property VisualStyle As VisualStyle
        Public Sub New()
            _commands = New C1Commands(Me)
        End Sub
        Public ReadOnly Property Commands() As C1Commands
            Get
                Return _commands
            End Get
        End Property
        Public Property ImageList() As ImageList
            Get
                Return _imageList
            End Get
            Set(ByVal value As ImageList)
                _imageList = value
                For Each c As C1Command In _commands
                    c.Changed()
                Next
            End Set
        End Property
        Public Sub SetC1ContextMenu(ByVal control As Control, ByVal menu As C1ContextMenu)
            control.ContextMenuStrip = If(menu Is Nothing, Nothing, menu.Strip)
        End Sub
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace
