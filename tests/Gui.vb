Imports System.IO
Imports System.Threading
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Runs the tests' work on one UI thread with a message loop, so the program's default form instances
' stay the same across tests, and answers the program's message boxes.
Public Module Gui
    Private Ui As Control
    Public Answers As New Queue(Of DialogResult)
    Public Boxes As Integer
    Public Texts As New List(Of String)
    Private Pending As New List(Of KeyValuePair(Of Type, Action(Of Form)))
    Private Errors As New List(Of String)
    Private Seen As New Dictionary(Of Form, Date)
    Private Shown As New HashSet(Of Form)   ' every form seen, disposed before the test domain unloads

    ' Runs act on the next form of type T once it is on screen (for the program's modal dialogs).
    Public Sub OnShow(Of T As Form)(ByVal act As Action(Of T))
        Pending.Add(New KeyValuePair(Of Type, Action(Of Form))(GetType(T), Sub(f) act(CType(f, T))))
    End Sub

    ' Answers the next open/save file dialog with the file name given, as a user types it and presses OK.
    Public Sub OnFile(ByVal name As String)
        Pending.Add(New KeyValuePair(Of Type, Action(Of Form))(GetType(Form).Assembly.GetType("System.Windows.Forms.CommonDialog+DialogForm"),
            Sub(f)
                Dim any As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
                Dim d As Object = f.GetType.GetField("owner", any).GetValue(f)
                CType(GetType(FileDialog).GetField("fileNameComboBox", any).GetValue(d), Control).Text = name
                CType(GetType(FileDialog).GetField("openSaveButton", any).GetValue(d), Button).PerformClick()
            End Sub))
    End Sub

    ' Runs act on the next common dialog other than a file dialog (page setup, print) once it is on screen.
    Public Sub OnCommon(ByVal act As Action(Of Form))
        Pending.Add(New KeyValuePair(Of Type, Action(Of Form))(GetType(Form).Assembly.GetType("System.Windows.Forms.CommonDialog+DialogForm"), act))
    End Sub

    Public Sub Run(ByVal work As Action)
        If Ui Is Nothing Then
            Dim ready As New ManualResetEvent(False)
            Dim t As New Thread(Sub()
                                    Ui = New Control
                                    Ui.CreateControl()
                                    Dim tm As New System.Windows.Forms.Timer With {.Interval = 150}
                                    AddHandler tm.Tick, AddressOf Answer
                                    tm.Start()
                                    ready.Set()
                                    Application.Run()
                                End Sub)
            t.SetApartmentState(ApartmentState.STA)
            t.IsBackground = True
            t.Start()
            ready.WaitOne()
            ' Before the test domain unloads, the forms are disposed and the loop ends on the UI thread, so
            ' that Mono's finalizers find no windows left.
            AddHandler AppDomain.CurrentDomain.DomainUnload, Sub()
                                                                 Ui.Invoke(Sub()
                                                                               For Each f As Form In Application.OpenForms.Cast(Of Form).Concat(Shown).ToList
                                                                                   f.Dispose()
                                                                               Next
                                                                               Application.ExitThread()
                                                                           End Sub)
                                                                 t.Join()
                                                             End Sub
        End If
        Dim err As Exception = Nothing
        Ui.Invoke(Sub()
                      Pending.Clear()
                      Errors.Clear()
                      Texts.Clear()
                      Try
                          work()
                      Catch ex As Exception
                          err = ex
                      End Try
                  End Sub)
        ' The message boxes shown are told for a failing test's report.
        If err IsNot Nothing Then Throw New Exception(err.ToString & vbLf & "boxes: " & String.Join(" | ", Texts))
        If Errors.Count > 0 Then Throw New Exception(String.Join(vbLf, Errors) & vbLf & "boxes: " & String.Join(" | ", Texts))
    End Sub

    ' Closes the message box on screen with the next queued answer (OK when none is queued).
    Private Sub Answer(ByVal sender As Object, ByVal e As EventArgs)
        For Each f As Form In Application.OpenForms
            Shown.Add(f)
            Dim k As Integer = Pending.FindIndex(Function(p) p.Key Is f.GetType)
            If k >= 0 AndAlso f.Visible Then
                Dim act As Action(Of Form) = Pending(k).Value
                Pending.RemoveAt(k)
                ' Run after this tick, so that the timer answers the message boxes the action raises.
                f.BeginInvoke(New Action(Sub()
                                             Try
                                                 act(f)
                                             Catch ex As Exception
                                                 Errors.Add(ex.ToString)
                                             End Try
                                         End Sub))
                Exit For
            End If
            ' A dialog nobody answers is closed after 30 s, and the test fails.
            If f.Modal AndAlso f.GetType.Name <> "MessageBoxForm" AndAlso Not Seen.ContainsKey(f) Then Seen(f) = Now
            If f.Modal AndAlso Seen.ContainsKey(f) AndAlso Now > Seen(f).AddSeconds(30) Then
                Errors.Add(f.GetType.Name & " left open")
                Seen.Remove(f)
                f.Close()
                Exit For
            End If
            If f.Modal AndAlso f.GetType.Name = "MessageBoxForm" Then
                Boxes += 1
                Texts.Add(f.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f))
                f.DialogResult = If(Answers.Count > 0, Answers.Dequeue, DialogResult.OK)
                Exit For
            End If
        Next
    End Sub

    ' A fresh account from Account.sql in a fresh working folder, logged in as 系统管理员 through FrmLogin.
    Public Function Login(Optional ByVal Psw As String = "") As Boolean
        Dim dir As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(dir)
        Directory.SetCurrentDirectory(dir)
        Dim acc As String = Path.Combine(dir, "Account.HIS")
        Dim p As Process = Process.Start(New ProcessStartInfo("sh", "-c ""sqlite3 '" & acc & "' < '" & Path.Combine(Path.GetDirectoryName(GetType(Gui).Assembly.Location), "Account.sql") & "'""") With {.UseShellExecute = False})
        p.WaitForExit()
        File.WriteAllText(Path.Combine(dir, "Login.ini"), acc)
        Dim f = fentalix.My.MyProject.Forms.FrmLogin
        f.Show()
        f.C1DropDownControl1.Value = acc
        f.用户名称.Text = "系统管理员"
        f.TextBox1.Text = Psw
        f.BtnOK.PerformClick()
        Application.DoEvents()
        Return f.MdiOpen
    End Function

    ' Clicks a control as the user does (its OnClick: labels, buttons, grids).
    Public Sub Click(ByVal c As Control)
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, New Object() {EventArgs.Empty})
    End Sub

    ' Runs sql with ? values on the program's connection: ExecuteScalar's value (for SELECT), else the rows changed.
    Public Function Sql(ByVal text As String, ParamArray values() As Object) As Object
        Dim con As Object = fentalix.My.MyProject.Forms.FrmLogin.SystemCon
        Dim cmd As Object = Activator.CreateInstance(con.GetType.Assembly.GetType("System.Data.OleDb.OleDbCommand"), text, con)
        For Each v As Object In values
            cmd.Parameters.AddWithValue("?", v)
        Next
        If text.StartsWith("SELECT") Then Return cmd.ExecuteScalar
        Return cmd.ExecuteNonQuery
    End Function
End Module
