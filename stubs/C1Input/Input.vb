' Stand-in for ComponentOne C1.Win.C1Input (written from how the program calls it): C1Button is a Button,
' C1TextBox a TextBox with Value, C1DateEdit a date text box with a calendar button, plus the enums and
' format settings the designers set.
Imports System.ComponentModel

Namespace C1.Win.C1Input
    Public Enum VisualStyle
        Custom = 0
        System = 1
        Office2003 = 2
        Office2007Blue = 3
        Office2007Black = 4
        Office2007Silver = 5
        Office2010Blue = 6
    End Enum
    Public Enum FormatTypeEnum
        DefaultFormat = 0
        StandardNumber = 4
        ShortDate = 18
    End Enum
    <Flags()> Public Enum FormatInfoInheritFlags
        None = 0
        CustomFormat = 1
        NullText = 2
        EmptyAsNull = 4
        TrimStart = 8
        TrimEnd = 16
    End Enum

    Public Class FormatInfo
        Public Property FormatType As FormatTypeEnum
        Public Property Inherit As FormatInfoInheritFlags
    End Class

    Public Class C1Button
        Inherits Button
        ''' <summary>
        ''' VisualStyle and VisualStyleBaseStyle are only stored in this stub; the button always
        ''' draws as a plain WinForms Button, whereas in C1Input these settings change how the
        ''' control looks.
        ''' </summary>
        Public Property VisualStyle As VisualStyle
        Public Property VisualStyleBaseStyle As VisualStyle
    End Class

    Public Class C1TextBox
        Inherits TextBox
        Implements ISupportInitialize
        Private _value As Object
        ''' <summary>
        ''' DisplayFormat, EditFormat and FormatType are only stored here, and the text shown comes
        ''' from ValueText alone. In C1Input these settings decide how the value is formatted and
        ''' parsed.
        ''' </summary>
        Public ReadOnly Property DisplayFormat As New FormatInfo
        Public ReadOnly Property EditFormat As New FormatInfo
        Public Property FormatType As FormatTypeEnum
        Public Property EmptyAsNull As Boolean
        Public Property VisualStyle As VisualStyle
        ' Raised when the user picks a value from the drop-down (the grid ends its edit with it).
        Friend Event Picked As EventHandler
        Friend Sub Pick(ByVal v As Object)
            Value = v
            RaiseEvent Picked(Me, EventArgs.Empty)
        End Sub

        ' The value last set, while the text still shows it; else the text (DBNull when empty and EmptyAsNull).
        Public Overridable Property Value() As Object
            Get
                If _value IsNot Nothing AndAlso Text = ValueText(_value) Then Return _value
                If Text = "" AndAlso EmptyAsNull Then Return DBNull.Value
                Return Text
            End Get
            Set(ByVal v As Object)
                _value = If(v Is Nothing, DBNull.Value, v)
                Text = ValueText(_value)
            End Set
        End Property
        Protected Overridable Function ValueText(ByVal v As Object) As String
            If v Is Nothing OrElse IsDBNull(v) Then Return ""
            Return CStr(v)
        End Function

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class DateEditMonthCalendar
        Inherits MonthCalendar
        Public Property ClearText As String = ""
        Public Property ShowTodayButton() As Boolean
            Get
                Return ShowToday
            End Get
            Set(ByVal value As Boolean)
                ShowToday = value
            End Set
        End Property
        Public Property TodayText As String = ""
        Public Property VisualStyle As VisualStyle
        Public Property SelectedDate() As Date
            Get
                Return SelectionStart
            End Get
            Set(ByVal value As Date)
                SetDate(value)
            End Set
        End Property
    End Class

    ' A date text box; the button beside the text opens the calendar, and picking a day sets Value.
    Public Class C1DateEdit
        Inherits C1TextBox
        Private ReadOnly _calendar As New DateEditMonthCalendar
        Private ReadOnly _popup As New ToolStripDropDown
        Public Sub New()
            Dim btn As New Button With {.Text = "▼", .Dock = DockStyle.Right, .Width = 18, .Cursor = Cursors.Default, .TabStop = False}
            Controls.Add(btn)
            _calendar.MaxSelectionCount = 1
            _popup.Items.Add(New ToolStripControlHost(_calendar))
            GC.SuppressFinalize(_popup.Items(0))   ' Mono's host disposes its control even from the finalizer thread
            AddHandler _popup.Closed, AddressOf DropDownForm.LetKeysGo
            AddHandler btn.Click, Sub() ShowCalendar()
            AddHandler _calendar.DateSelected, Sub(s, e)
                                                   _popup.Close()
                                                   Focus()
                                                   Pick(e.Start.Date)
                                               End Sub
        End Sub
        Public ReadOnly Property Calendar() As DateEditMonthCalendar
            Get
                Return _calendar
            End Get
        End Property
        Public Overrides Property Value() As Object
            Get
                If IsDate(Text) Then Return CDate(Text)
                Return If(EmptyAsNull OrElse Text = "", DBNull.Value, CObj(Text))
            End Get
            Set(ByVal v As Object)
                MyBase.Value = v
            End Set
        End Property
        Protected Overrides Function ValueText(ByVal v As Object) As String
            If TypeOf v Is Date Then Return CDate(v).ToShortDateString()
            Return MyBase.ValueText(v)
        End Function
        Private Sub ShowCalendar()
            If IsDate(Text) Then _calendar.SetDate(CDate(Text))
            _popup.Show(Me, New Point(0, Height))
        End Sub
        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            If e.KeyCode = Keys.F4 OrElse (e.Alt AndAlso e.KeyCode = Keys.Down) Then ShowCalendar() : e.Handled = True
            MyBase.OnKeyDown(e)
        End Sub
    End Class
End Namespace
