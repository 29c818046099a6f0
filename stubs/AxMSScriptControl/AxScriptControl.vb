' Stand-in for the MS Script Control ActiveX (AxMSScriptControl.AxScriptControl and its MSScriptControl
' error object): runs the program's VBScript formulas with the small interpreter in VBScript.vb.
Imports System.ComponentModel
Imports System.Runtime.InteropServices

Namespace AxMSScriptControl
    ''' <summary>Hidden control that runs VBScript module code; variables live as long as the control.</summary>
    Public Class AxScriptControl
        Inherits Control
        Implements ISupportInitialize

        Private ReadOnly Engine As New MSScriptControl.VBScriptEngine
        Private ReadOnly LastError As New MSScriptControl.ScriptError

        Public Sub New()
            Visible = False
        End Sub

        ''' <summary>The saved ActiveX state from the designer (none here); the language is always VBScript.</summary>
        Public Property OcxState As AxHost.State

        ''' <summary>The last script error (Line, Text, Description); cleared by each AddCode or Eval.</summary>
        Public ReadOnly Property [Error] As MSScriptControl.ScriptError
            Get
                Return LastError
            End Get
        End Property

        ''' <summary>Parses the code, then runs its statements; a syntax error runs none of them.</summary>
        Public Sub AddCode(ByVal Code As String)
            Run(Code, Function()
                          Engine.Execute(Code)
                          Return Nothing
                      End Function)
        End Sub

        ''' <summary>Evaluates one expression, e.g. Eval("[应发合计]"); a never-set variable gives Nothing.</summary>
        Public Function Eval(ByVal Expression As String) As Object
            Return Run(Expression, Function() Engine.Evaluate(Expression))
        End Function

        Private Function Run(ByVal Code As String, ByVal Work As Func(Of Object)) As Object
            LastError.Clear()
            Try
                Return Work()
            Catch ex As MSScriptControl.ScriptException
                Dim Lines() As String = If(Code, "").Split(New String() {vbCrLf, vbCr, vbLf}, StringSplitOptions.None)
                LastError.Line = ex.Line
                LastError.Text = If(ex.Line >= 1 AndAlso ex.Line <= Lines.Length, Lines(ex.Line - 1), "")
                LastError.Description = ex.Message
                LastError.Number = ex.HResult
                Throw New COMException(ex.Message, ex)
            End Try
        End Function

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace

Namespace MSScriptControl
    ''' <summary>What the script control tells about the last script error.</summary>
    Public Class ScriptError
        ''' <summary>1-based line within the code given to AddCode (0 when there is no error).</summary>
        Public Property Line As Integer
        ''' <summary>The source line the error is on.</summary>
        Public Property Text As String = ""
        Public Property Description As String = ""
        ''' <summary>The error's number (0 when there is no error).</summary>
        Public Property Number As Integer

        Public Sub Clear()
            Line = 0 : Text = "" : Description = "" : Number = 0
        End Sub
    End Class
End Namespace
