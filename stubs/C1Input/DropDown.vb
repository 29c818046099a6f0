' Stand-in for ComponentOne C1.Win.C1Input drop-down control and drop-down form (written from how the
' program calls them): a text box with a drop-down button, which opens the form type named by
' DropDownFormClassName under the text, and a "..." button raising ModalButtonClick.
Imports System.ComponentModel

Namespace C1.Win.C1Input
    <Flags()> Public Enum DropDownControlButtonFlags
        None = 0
        DropDown = 1
        Modal = 2
    End Enum

    Public Class C1DropDownControl
        Inherits C1TextBox
        Private ReadOnly _dropBtn As New Button With {.Text = "▼", .Dock = DockStyle.Right, .Width = 18, .Cursor = Cursors.Default, .TabStop = False}
        Private ReadOnly _modalBtn As New Button With {.Text = "...", .Dock = DockStyle.Right, .Width = 22, .Cursor = Cursors.Default, .TabStop = False}
        Private _buttons As DropDownControlButtonFlags, _className As String = "", _form As DropDownForm
        Public Property TextDetached As Boolean
        Public Event ModalButtonClick As EventHandler

        Public Sub New()
            Controls.Add(_dropBtn)
            Controls.Add(_modalBtn)
            AddHandler _dropBtn.Click, Sub() OpenDropDown()
            AddHandler _modalBtn.Click, Sub() RaiseEvent ModalButtonClick(Me, EventArgs.Empty)
            VisibleButtons = DropDownControlButtonFlags.DropDown
        End Sub

        Public Property VisibleButtons() As DropDownControlButtonFlags
            Get
                Return _buttons
            End Get
            Set(ByVal value As DropDownControlButtonFlags)
                _buttons = value
                _dropBtn.Visible = (value And DropDownControlButtonFlags.DropDown) <> 0
                _modalBtn.Visible = (value And DropDownControlButtonFlags.Modal) <> 0
            End Set
        End Property

        ' Full name of the form type the drop-down button opens (e.g. "fentalix.DropDownForm").
        Public Property DropDownFormClassName() As String
            Get
                Return _className
            End Get
            Set(ByVal value As String)
                If value = _className Then Return
                _className = If(value, "")
                If _form IsNot Nothing Then _form.Dispose()
                _form = Nothing
            End Set
        End Property

        ' The drop-down form, made from DropDownFormClassName on first use.
        Public ReadOnly Property DropDownForm() As DropDownForm
            Get
                If _form Is Nothing AndAlso _className <> "" Then
                    Dim t As Type = FindType(_className)
                    If t Is Nothing Then Throw New TypeLoadException("找不到类型 " & _className)
                    _form = CType(Activator.CreateInstance(t), DropDownForm)
                    _form.SetOwner(Me)
                End If
                Return _form
            End Get
        End Property

        Private Shared Function FindType(ByVal name As String) As Type
            Dim entry As Reflection.Assembly = Reflection.Assembly.GetEntryAssembly()
            If entry IsNot Nothing AndAlso entry.GetType(name) IsNot Nothing Then Return entry.GetType(name)
            For Each a As Reflection.Assembly In AppDomain.CurrentDomain.GetAssemblies()
                Dim t As Type = a.GetType(name)
                If t IsNot Nothing Then Return t
            Next
            Return Nothing
        End Function

        ' Shows the drop-down form under the control.
        Public Sub OpenDropDown()
            Dim f As DropDownForm = DropDownForm
            If f Is Nothing OrElse Not Enabled OrElse [ReadOnly] Then Return
            f.ShowUnder(Me)
        End Sub

        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            If e.KeyCode = Keys.F4 OrElse (e.Alt AndAlso e.KeyCode = Keys.Down) Then OpenDropDown() : e.Handled = True
            MyBase.OnKeyDown(e)
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing AndAlso _form IsNot Nothing Then _form.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

    ' Base of the program's own drop-down forms: a borderless form shown under its OwnerControl.
    ' Open is raised before each showing; CloseDropDown(value) puts value into the owner and closes.
    Public Class DropDownForm
        Inherits Form
        Private _owner As C1DropDownControl, _host As ToolStripDropDown
        Public Event Open As EventHandler

        Public Sub New()
            FormBorderStyle = FormBorderStyle.None
            ShowInTaskbar = False
            Font = Control.DefaultFont
        End Sub

        Public ReadOnly Property OwnerControl() As C1DropDownControl
            Get
                Return _owner
            End Get
        End Property
        Friend Sub SetOwner(ByVal owner As C1DropDownControl)
            _owner = owner
        End Sub

        Friend Sub ShowUnder(ByVal owner As C1DropDownControl)
            _owner = owner
            If _host Is Nothing Then
                TopLevel = False
                Visible = True
                CreateControl()
                Dim h As New ToolStripControlHost(Me) With {.AutoSize = False, .Size = Size, .Margin = Padding.Empty, .Padding = Padding.Empty, .ControlAlign = ContentAlignment.TopLeft}
                _host = New ToolStripDropDown With {.Padding = Padding.Empty, .AutoSize = True}
                _host.Items.Add(h)
                AddHandler _host.Closed, AddressOf LetKeysGo
                GC.SuppressFinalize(h)   ' Mono's host disposes its control even from the finalizer thread
            End If
            RaiseEvent Open(Me, EventArgs.Empty)
            _host.Show(owner, New Point(0, owner.Height))
        End Sub

        ' Mono's closed drop-down keeps the keyboard (its KeyboardActive stays set) until the next click, so
        ' Enter after a pick would reach nothing: it lets go when closed.
        Friend Shared Sub LetKeysGo(ByVal sender As Object, ByVal e As EventArgs)
            Dim p As Reflection.PropertyInfo = GetType(ToolStrip).GetProperty("KeyboardActive", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            If p IsNot Nothing Then p.SetValue(sender, False, Nothing)
        End Sub

        ' Closes the drop-down; a value other than Nothing becomes the owner's Value (and Text).
        Public Sub CloseDropDown(ByVal value As Object)
            If _host IsNot Nothing Then _host.Close()
            If _owner Is Nothing Then Return
            _owner.Focus()
            If value IsNot Nothing Then _owner.Pick(value)
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            Dim h As ToolStripDropDown = _host : _host = Nothing
            If disposing AndAlso h IsNot Nothing Then h.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class
End Namespace
