' Converts bytes between numeric, binary-string and hex-string forms and maps a byte to a Color
' through the Constants tables. It also emulates 32-bit shifts on Long values. SetupArrays must
' run before GetColorfromCode, which uses a byte's two hex digits as table indices.
' ConvertNumbertoBinary and ConvertBinarytoNumber are inverses over eight most-significant-first
' characters.
Imports System.Globalization

Module FunctionLibrary

    Private OnBits(31) As Long

    ''' <summary>
    ''' Parses characters 0-1 as hex; with getGreen (2-3) and getBlue (4-5) this splits an RRGGBB
    ''' string, so "1A2B3C" gives 26, 43 and 60.
    ''' </summary>
    Public Function getRed(ByVal val As String) As Integer
        val = val.Substring(0, 2)
        Return Int32.Parse(val, System.Globalization.NumberStyles.HexNumber)
    End Function
    Public Function getGreen(ByVal val As String) As Integer
        val = val.Substring(2, 2)
        Return Int32.Parse(val, System.Globalization.NumberStyles.HexNumber)
    End Function
    Public Function getBlue(ByVal val As String) As Integer
        val = val.Substring(4, 2)
        Return Int32.Parse(val, System.Globalization.NumberStyles.HexNumber)
    End Function
    ''' <summary>
    ''' val must be 0 to 255. The low hex digit p2 is the first index and the high digit p1 the
    ''' second, so 0x1A reads table(10, 1), entry 161 of the source string. Any myTV other than
    ''' "NTSC" uses aPAL.
    ''' </summary>
    Public Function GetColorfromCode(ByVal val As Integer, ByVal myTV As String) As Color
        Dim cval As String
        cval = val.ToString("X")
        If cval.Length() = 1 Then
            cval = "0" & cval
        End If

        Dim p1, p2 As Integer
        p1 = Int32.Parse(cval.Substring(0, 1), System.Globalization.NumberStyles.HexNumber)
        p2 = Int32.Parse(cval.Substring(1, 1), System.Globalization.NumberStyles.HexNumber)

        Dim t As String
        t = ""
        If myTV = "NTSC" Then t = aNTSC(p2, p1) Else t = aPAL(p2, p1)
        Return Color.FromArgb(getRed(t), getGreen(t), getBlue(t))
    End Function
    Public Sub SetupArrays()

        Dim tntsc() As String = Split(NTSC, ",")
        Dim tpal() As String = Split(PAL, ",")

        Dim c As Integer = 0

        For x As Integer = 0 To 15
            For y As Integer = 0 To 15
                aNTSC(x, y) = tntsc(c)
                aPAL(x, y) = tpal(c)
                c += 1
            Next
        Next

    End Sub

    ''' <summary>
    ''' val(0) is the most significant bit and val needs at least eight elements. Any character but
    ''' "1" counts as 0, so "00000101" gives 5.
    ''' </summary>
    Public Function ConvertBinarytoNumber(ByVal val As Char()) As Integer

        Dim c As Integer = 0, r As Integer = 0
        For x1 As Integer = 7 To 0 Step -1
            If val(x1) = "1" Then r = r + System.Math.Pow(2, c)
            c += 1
        Next

        Return r

    End Function
    Public Function ConvertBinarytoHex(ByVal val As Char()) As String

        Dim ct As String = ConvertBinarytoNumber(val).ToString("X")
        If ct.Length() = 1 Then ct = "0" & ct
        Return ct

    End Function
    ''' <summary>
    ''' Subtracts 128, 64, down to 1 greedily, so 5 becomes "00000101".
    ''' </summary>
    Public Function ConvertNumbertoBinary(ByVal num As Byte) As String
        ConvertNumbertoBinary = ""
        Dim temp As Integer
        For t As Integer = 7 To 0 Step -1
            temp = 2 ^ t
            If temp <= num Then
                num = num - temp
                ConvertNumbertoBinary = ConvertNumbertoBinary & "1"
            Else
                ConvertNumbertoBinary = ConvertNumbertoBinary & "0"
            End If
        Next
        Return ConvertNumbertoBinary

    End Function
    Public Function HextoNum(ByVal hexcode As String) As Integer
        Return Int32.Parse(hexcode, System.Globalization.NumberStyles.HexNumber)
    End Function

    ''' <summary>
    ''' Shift must be 30 or less so OnBits(31 - (Shift + 1)) stays in range. A set bit moving into
    ''' position 31 is masked off and replaced by &amp;H80000000, while LShift(1, 3) simply gives 8.
    ''' </summary>
    Public Function LShift(ByVal Value As Long, ByVal Shift As Integer) As Long
        MakeOnBits()
        If ((Value And (2 ^ (31 - Shift))) = 0) Then
            Return ((Value And OnBits(31 - (Shift))) * (2 ^ Shift))
        Else
            Return ((Value And OnBits(31 - (Shift + 1))) * (2 ^ Shift) Or &H80000000)
        End If
    End Function
    ''' <summary>
    ''' Clears bit 31 before dividing, then ORs &amp;H40000000 \ 2^(Shift - 1) back in, placing the
    ''' old sign bit at position 31 - Shift; RShift(16, 2) gives 4.
    ''' </summary>
    Public Function RShift(ByVal Value As Long, ByVal Shift As Integer) As Long
        MakeOnBits()
        Dim x As Long
        If (Value And &H80000000) <> 0 Then
            x = &H40000000
        End If
        RShift = (Value And &H7FFFFFFE) \ (2 ^ Shift)
        RShift = (RShift Or (x \ (2 ^ (Shift - 1))))
    End Function
    Private Sub MakeOnBits()
        Dim x As Integer, y As Long
        For x = 0 To 30
            y = y + 2 ^ x
            OnBits(x) = y
        Next x
        OnBits(x) = y + &H80000000
    End Sub

End Module
