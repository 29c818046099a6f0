' Stand-in for the YUTIANEXLib USB licence dongle SDK. No device is ever present: FindPort and every
' device call leave LastError non-zero and give empty or zero results, so no key is ever answered.
Namespace YUTIANEXLib
    Public Class soft_enc_exClass
        Private Const NoDevice As Integer = -1
        Public ReadOnly Property LastError As Integer = NoDevice
        Public ReadOnly Property ID As String = ""
        Public ReadOnly Property a As Integer
        Public ReadOnly Property b As Integer
        Public ReadOnly Property c As Integer
        Public ReadOnly Property d As Integer

        Public Function FindPort(start As Integer) As String
            Return ""
        End Function
        Public Function FindPort_3(keyFile As String, start As Integer) As String
            Return ""
        End Function
        Public Function FindPort_4(keyFile As String, start As Integer, hKey As String, lKey As String) As String
            Return ""
        End Function
        Public Function Cal_2(keyFile As String, addr As Integer, len As Integer, ia As Integer, ib As Integer, ic As Integer, id As Integer, keyPath As String, timeout As Integer) As Integer
            Return NoDevice
        End Function
        Public Function YWriteEx(value As Integer, addr As Integer, keyPath As String) As Integer
            Return NoDevice
        End Function
    End Class

    ' String helper of the SDK: stoi_2 takes the codes of the first four characters as a..d and keeps the
    ' rest in substring; itos_2 builds the four characters back.
    Public Class int_str2Class
        Public Property a As Integer
        Public Property b As Integer
        Public Property c As Integer
        Public Property d As Integer
        Public Property substring As String = ""

        Public Sub stoi_2(s As String, unused As String)
            If s Is Nothing Then s = ""
            Dim v(3) As Integer
            For i = 0 To 3
                If i < s.Length Then v(i) = AscW(s(i)) And &HFF
            Next
            a = v(0) : b = v(1) : c = v(2) : d = v(3)
            substring = If(s.Length > 4, s.Substring(4), "")
        End Sub
        Public Function itos_2(ia As Integer, ib As Integer, ic As Integer, id As Integer) As String
            Return ChrW(ia And &HFF) & ChrW(ib And &HFF) & ChrW(ic And &HFF) & ChrW(id And &HFF)
        End Function
    End Class
End Namespace
