' Wraps an external COM library (`YUTIANEXLib`) so that strings, numbers and Booleans pass through
' its `Cal_2` routine plus local byte scrambling. `Ini` or `Ini_2` must run first, because they
' set `KeyPath`, which every `Cal_2` call passes. Each method splits its input into four byte
' values, sends them to `Cal_2` with its own second argument (32 through 144), reads four values
' back from `a`, `b`, `c` and `d`, applies XOR and one-bit rotations, and rebuilds the output.
' Failures are stored in `LastError` and read through `YGetLastError`; `CheckKey` returns False
' instead.
Imports YUTIANEXLib
Public Class SoftKey
    Inherits Form

    Private soft_enc_11 As New soft_enc_exClass
    Private int_str1 As New int_str2Class
    ''' <summary>
    ''' Holds the last nonzero `Cal_2` result, or -3 from the compare methods; most public methods
    ''' reset it to 0 on entry.
    ''' </summary>
    Private LastError As Long = 0

    ''' <summary>
    ''' Set only by `Ini` or `Ini_2`; stays Nothing until one of them runs, yet every `Cal_2` call
    ''' passes it.
    ''' </summary>
    Private KeyPath As String

    Private Shared ReadOnly rng As New System.Security.Cryptography.RNGCryptoServiceProvider()

    ''' <summary>
    ''' Returns a uniform value from 0 to 255 drawn from the cryptographic generator; used to fill
    ''' unused input slots and as masks.
    ''' </summary>
    Private Shared Function RandomByte() As Integer
        Dim buf(0) As Byte
        rng.GetBytes(buf)
        Return buf(0)
    End Function

    Public Function YGetLastError() As Long
        YGetLastError = LastError
    End Function

    Public Sub Ini()
        Dim result As Long

        ' On error -201, a message box names the missing file; any other nonzero code just
        ' returns, and `LastError` is left untouched.
        KeyPath = soft_enc_11.FindPort_3("dec.Exp", 0)

        If soft_enc_11.LastError <> 0 Then
            If soft_enc_11.LastError = -201 Then
                MessageBox.Show("找不到指定的加密文件，请检查加密文件是否在程序的目录下。如果是开发模式下，请检查加密文件是否在VB所在的目录下。")
                Exit Sub
            Else
                Exit Sub
            End If
        End If
    End Sub

    Public Sub Ini_2(ByVal HKey As String, ByVal LKey As String)
        Dim result As Long

        ' Same as `Ini`, but uses `FindPort_4` with the caller's two key strings.
        KeyPath = soft_enc_11.FindPort_4("dec.Exp", 16, HKey, LKey)


        If soft_enc_11.LastError <> 0 Then
            If soft_enc_11.LastError = -201 Then
                MessageBox.Show("找不到指定的加密文件，请检查加密文件是否在程序的目录下。如果是开发模式下，请检查加密文件是否在VB所在的目录下。")
                Exit Sub
            Else
                Exit Sub
            End If
        End If
    End Sub

    Public Function Ystrcat(ByVal s1 As String, ByVal s2 As String) As String
        Dim p1_l, tmp, p1_h As Integer
        Dim p2_l, p2_h As Integer
        Dim c1, c2, c3, c4 As Integer
        Dim result As Long
        Dim key, s As String
        Dim result_str As String
        LastError = 0

        ' `stoi_2` splits the string into four numeric parts (`a` to `d`) plus a remaining
        ' `substring`; only the four parts go through `Cal_2`.
        int_str1.stoi_2(s1, "")
        s = int_str1.substring
        p1_l = int_str1.a
        p1_h = int_str1.b
        c1 = int_str1.c
        c2 = int_str1.d


        result = soft_enc_11.Cal_2("dec.Exp", 32, 16, p1_l, p1_h, c1, c2, KeyPath, 2000)
        p1_l = soft_enc_11.a
        p1_h = soft_enc_11.b
        c1 = soft_enc_11.c
        c2 = soft_enc_11.d

        c1 = (c1 Xor &H29)
        c1 = (c1 Xor c2)
        c1 = (c1 Xor p1_l)
        c1 = (c1 Xor p1_h)
        ' `p1_l` is XORed with `p1_h` here and again two steps later, so it ends unchanged; only
        ' `c1` sees the intermediate value.
        p1_l = (p1_l Xor p1_h)
        c1 = (c1 Xor p1_l)
        ' `(x*2 Or x\&H80) Mod &H100` rotates a byte left by one: 0x81 gives 258 Or 1 = 259, Mod
        ' 256 = 3.
        c1 = (c1 * 2 Or c1 \ &H80) Mod &H100
        p1_l = (p1_l Xor p1_h)


        ' The result is checked only after scrambling; on failure the function returns Nothing,
        ' and `s2` is never processed.
        If result <> 0 Then
            LastError = result
            Exit Function
        End If

        int_str1.stoi_2("", "")
        tmp = int_str1.d
        ' `itos_2` rebuilds the four bytes into a prefix that replaces the original one, keeping
        ' the rest of the string.
        key = int_str1.itos_2(p1_l, p1_h, c1, c2)

        s1 = key & s

        int_str1.stoi_2(s2, "")
        s = int_str1.substring
        p2_l = int_str1.a
        p2_h = int_str1.b
        c3 = int_str1.c
        c4 = int_str1.d

        ' `s2` goes through the same steps as `s1`, then the two rebuilt strings are joined.
        result = soft_enc_11.Cal_2("dec.Exp", 32, 16, p2_l, p2_h, c3, c4, KeyPath, 2000)
        p2_l = soft_enc_11.a
        p2_h = soft_enc_11.b
        c3 = soft_enc_11.c
        c4 = soft_enc_11.d

        c3 = (c3 Xor &H29)
        c3 = (c3 Xor c4)
        c3 = (c3 Xor p2_l)
        c3 = (c3 Xor p2_h)
        p2_l = (p2_l Xor p2_h)
        c3 = (c3 Xor p2_l)
        c3 = (c3 * 2 Or c3 \ &H80) Mod &H100
        p2_l = (p2_l Xor p2_h)


        If result <> 0 Then
            LastError = result
            Exit Function
        End If

        int_str1.stoi_2("", "")
        tmp = int_str1.d
        key = int_str1.itos_2(p2_l, p2_h, c3, c4)

        s2 = key & s
        Ystrcat = s1 & s2
    End Function

    Public Function YCompareString(ByVal s1 As String, ByVal s2 As String, ByVal exp As String) As Boolean
        Dim p1_l, tmp, p1_h As Integer
        Dim c1, c2, c3, c4 As Integer
        Dim result As Long
        Dim key, s As String
        LastError = 0

        int_str1.stoi_2(s1, "")
        s = int_str1.substring
        p1_l = int_str1.a
        p1_h = int_str1.b
        c1 = int_str1.c
        c2 = int_str1.d


        result = soft_enc_11.Cal_2("dec.Exp", 48, 16, p1_l, p1_h, c1, c2, KeyPath, 2000)
        p1_l = soft_enc_11.a
        p1_h = soft_enc_11.b
        c1 = soft_enc_11.c
        c2 = soft_enc_11.d

        p1_h = (p1_h Xor c1)
        c1 = (c1 Xor p1_l)
        ' `(x*&H80 Or x\2) Mod &H100` rotates a byte right by one: 0x81 gives 16512 Or 64 = 16576,
        ' Mod 256 = 0xC0.
        c1 = (c1 * &H80 Or c1 \ 2) Mod &H100
        p1_l = (p1_l Xor &H13)
        c2 = (c2 Xor p1_h)
        p1_l = (p1_l Xor c1)
        c2 = (c2 Xor p1_l)
        p1_h = (p1_h Xor c2)

        If result <> 0 Then
            LastError = result
            Exit Function
        End If

        int_str1.stoi_2("", "")
        tmp = int_str1.d
        key = int_str1.itos_2(p1_l, p1_h, c1, c2)

        s1 = key & s

        ' Only `s1` is transformed before the ordinal string comparison. An `exp` other than `>`,
        ' `<` or `=` leaves -3 and returns False. In each single-line `If`, the reset to 0 runs
        ' only when that branch matches.
        LastError = -3
        If exp = ">" Then YCompareString = s1 > s2 : LastError = 0
        If exp = "<" Then YCompareString = s1 < s2 : LastError = 0
        If exp = "=" Then YCompareString = s1 = s2 : LastError = 0
    End Function

    Public Function Ystrcpy(ByVal s1 As String) As String
        Dim p1_l, tmp, p1_h As Integer
        Dim c1, c2, c3, c4 As Integer
        Dim result As Long
        Dim key, s As String
        LastError = 0

        int_str1.stoi_2(s1, "")
        s = int_str1.substring
        p1_l = int_str1.a
        p1_h = int_str1.b
        c1 = int_str1.c
        c2 = int_str1.d


        ' Same pattern as `Ystrcat` for a single string, with its own scramble order.
        result = soft_enc_11.Cal_2("dec.Exp", 64, 16, p1_l, p1_h, c1, c2, KeyPath, 2000)
        p1_l = soft_enc_11.a
        p1_h = soft_enc_11.b
        c1 = soft_enc_11.c
        c2 = soft_enc_11.d


        p1_l = (p1_l Xor p1_h)
        p1_l = (p1_l * &H80 Or p1_l \ 2) Mod &H100
        c2 = (c2 Xor c1)
        c1 = (c1 Xor p1_l)
        c1 = (c1 Xor p1_h)
        p1_h = (p1_h Xor c2)
        p1_l = (p1_l * 2 Or p1_l \ &H80) Mod &H100
        c2 = (c2 Xor p1_l)

        If result <> 0 Then
            LastError = result
            Exit Function
        End If

        int_str1.stoi_2("", "")
        tmp = int_str1.d
        key = int_str1.itos_2(p1_l, p1_h, c1, c2)

        s1 = key & s

        Ystrcpy = s1
    End Function

    Public Function YSetValue(ByVal a As Long) As Long
        LastError = 0
        Dim f As Boolean = False
        ' Strips the sign and reapplies it to the result, so only the magnitude's low byte is
        ' transformed.
        If a < 0 Then a = -a : f = True
        Dim p1_h, p1_l, c1, c2, c3 As Integer
        Dim tmp, t As Long
        Dim result As Long

        ' Splits off the low byte: for 1000, 1000\256*256 = 768, so `p1_l` = 232 and `a` becomes
        ' 768.
        p1_l = a - a \ &H100 * &H100
        a = a - p1_l
        ' The other three inputs are random and discarded afterward; only the returned `p1_l`
        ' replaces the low byte.
        p1_h = RandomByte()
        c1 = RandomByte()
        c2 = RandomByte()

        result = soft_enc_11.Cal_2("dec.Exp", 80, 16, p1_l, p1_h, c1, c2, KeyPath, 2000)
        p1_l = soft_enc_11.a
        p1_h = soft_enc_11.b
        c1 = soft_enc_11.c
        c2 = soft_enc_11.d

        p1_h = (p1_h Xor c1)
        c2 = (c2 Xor c1)
        c1 = (c1 Xor &HA9)
        c1 = (c1 * 2 Or c1 \ &H80) Mod &H100
        p1_h = (p1_h * 2 Or p1_h \ &H80) Mod &H100
        p1_l = (p1_l * &H80 Or p1_l \ 2) Mod &H100
        c1 = (c1 * &H80 Or c1 \ 2) Mod &H100
        p1_h = (p1_h * 2 Or p1_h \ &H80) Mod &H100

        ' On failure the function returns 0, which is also a possible valid output.
        If result <> 0 Then LastError = result : YSetValue = 0 : Exit Function
        If f Then YSetValue = -(p1_l + a) : Exit Function
        YSetValue = p1_l + a
    End Function

    Public Function Ycompare(ByVal p1 As Long, ByVal p2 As Long, ByVal exp As String) As Boolean
        Dim p1_l, p1_h, c1, c2, c3 As Integer
        Dim p1_ll, p1_hh, c1l, c2l, c3l As Long
        Dim tmp, t As Long
        Dim result As Long

        ' Only same-sign, nonzero pairs are transformed. Otherwise `p1` and `p2` are compared raw
        ' and `LastError` is not reset on entry.
        If (p1 > 0 And p2 > 0) Or (p1 < 0 And p2 < 0) Then
            If p1 < 0 And p2 < 0 Then
                p1 = -p1
                p2 = -p2
            End If

            ' Little-endian byte split: 0x01020304 gives `p1_l`=4, `p1_h`=3, `c3`=2, `c1`=1. They
            ' are reassembled in the same order below.
            p1_l = p1 Mod &H100
            p1_h = p1 \ &H100 Mod &H100
            c3 = p1 \ &H10000 Mod &H100
            c1 = p1 \ &H1000000 Mod &H100

            result = soft_enc_11.Cal_2("dec.Exp", 96, 16, p1_l, p1_h, c3, c1, KeyPath, 2000)
            p1_l = soft_enc_11.a
            p1_h = soft_enc_11.b
            c3 = soft_enc_11.c
            c1 = soft_enc_11.d

            c1 = (c1 Xor p1_h)
            p1_l = (p1_l * &H80 Or p1_l \ 2) Mod &H100
            c1 = (c1 Xor p1_h)
            p1_h = (p1_h Xor &HEF)
            c1 = (c1 Xor p1_l)
            p1_l = (p1_l * 2 Or p1_l \ &H80) Mod &H100
            c1 = (c1 Xor p1_l)
            p1_l = (p1_l Xor &HA7)

            If result <> 0 Then LastError = result

            p1_ll = p1_l
            p1_hh = p1_h
            c1l = c3
            c2l = c1
            ' The top byte is multiplied by 16777216 (&H1000000) as a Long, so large values do not
            ' overflow the Integer range.
            p1 = p1_ll Or (p1_hh * &H100) Or (c1l * &H10000) Or (c2l * 16777216)

            LastError = -3
        End If

        If exp = ">" Then Ycompare = p1 > p2 : LastError = 0
        If exp = "<" Then Ycompare = p1 < p2 : LastError = 0
        If exp = "=" Then Ycompare = p1 = p2 : LastError = 0
    End Function

    Public Function CheckKey() As Boolean
        Dim c0, p0, c2, p2 As Integer
        Dim result As Integer

        ' Sends four random bytes, then recomputes the expected reply locally. It returns True
        ' only if all four values from `a` to `d` match the local result.
        c0 = RandomByte()
        p0 = RandomByte()
        c2 = RandomByte()
        p2 = RandomByte()

        result = soft_enc_11.Cal_2("dec.Exp", 112, 16, c0, p0, c2, p2, KeyPath, 2000)
        If result <> 0 Then Return False

        c2 = c2 Xor c0
        c2 = (c2 * 2 Or c2 \ &H80) Mod &H100
        c0 = c0 Xor c2
        c0 = c0 Xor 95
        p0 = p0 Xor p2
        c0 = c0 Xor 119
        p2 = p2 Xor c2
        p0 = (p0 * &H80 Or p0 \ 2) Mod &H100

        If c0 = soft_enc_11.a And p0 = soft_enc_11.b And c2 = soft_enc_11.c And p2 = soft_enc_11.d Then Return True Else Return False
    End Function

    Public Function YAnd(ByVal a As Boolean, ByVal b As Boolean) As Long
        LastError = 0

        ' Booleans become 0 or 1. The right rotation turns 1 into 0x80 before it is masked with
        ' `c2` and the random `c3`.
        Dim c1 As Integer = 0
        If a Then c1 = 1
        Dim c2 As Integer = 0
        If b Then c2 = 1
        Dim c3, p1 As Integer
        c3 = RandomByte()
        p1 = RandomByte()

        c1 = ((c1 * &H80) Or (c1 \ 2)) Mod &H100
        c1 = (c1 Xor c2)
        c1 = (c1 Xor c3)

        Dim result As Long
        result = soft_enc_11.Cal_2("dec.Exp", 128, 16, c1, c2, c3, p1, KeyPath, 2000)

        ' Only `a` is read back. It is rotated right three times in total and mixed with the
        ' random `p1`, so the value returned is a byte, not a plain 0 or 1.
        c1 = soft_enc_11.a

        c1 = (((c1 * &H80) Or (c1 \ 2)) Mod &H100)
        c1 = (c1 Xor p1)
        c1 = (((c1 * &H80) Or (c1 \ 2)) Mod &H100)
        c1 = (((c1 * &H80) Or (c1 \ 2)) Mod &H100)

        If result <> 0 Then LastError = result
        YAnd = c1

    End Function

    Public Function Yor(ByVal a As Boolean, ByVal b As Boolean) As Long
        LastError = 0

        Dim c1 As Integer = 0
        If a Then c1 = 1
        Dim c2 As Integer = 0
        If b Then c2 = 1
        Dim c3, p1 As Integer
        c3 = RandomByte()
        p1 = RandomByte()

        ' Same shape as `YAnd`, but it uses fixed masks &H6C, &H49 and &H32 and argument 144; `c3`
        ' and `p1` affect only the `Cal_2` input.
        c1 = ((c1 * &H80) Or (c1 \ 2)) Mod &H100
        c1 = (c1 Xor &H6C)
        c1 = (c1 Xor c2)

        Dim result As Long
        result = soft_enc_11.Cal_2("dec.Exp", 144, 16, c1, c2, c3, p1, KeyPath, 2000)

        c1 = soft_enc_11.a

        c1 = (c1 Xor &H49)
        c1 = (((c1 * &H80) Or (c1 \ 2)) Mod &H100)
        c1 = (c1 Xor &H32)
        c1 = (c1 Xor c2)

        If result <> 0 Then LastError = result
        Yor = c1

    End Function

End Class
