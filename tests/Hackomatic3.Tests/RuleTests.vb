' The rules that the jobs rest on.
Public Class RuleTests

    <Fact>
    Public Sub ColourCodesReadLowNibbleFirstFromTheChosenTable()
        ' The tables are filled before they are read.
        SetupArrays()
        ' The entry for &H1A is at index 161, which is &HA1: the code with its nibbles swapped,
        ' low nibble first. SECAM must give the same colour as PAL.
        Dim entry = Split(NTSC, ",")(161)
        Assert.Equal(Color.FromArgb(getRed(entry), getGreen(entry), getBlue(entry)), GetColorfromCode(&H1A, "NTSC"))
        entry = Split(PAL, ",")(161)
        Assert.Equal(Color.FromArgb(getRed(entry), getGreen(entry), getBlue(entry)), GetColorfromCode(&H1A, "PAL"))
        Assert.Equal(GetColorfromCode(&H1A, "PAL"), GetColorfromCode(&H1A, "SECAM"))
    End Sub

    <Fact>
    Public Sub CodesConvertMostSignificantBitFirstAndPadded()
        ' Numbers become eight binary digits, most significant first, with zeros padded on the
        ' left, and hex comes back as two digits. For example, 10 gives "00001010", which gives
        ' "0A".
        Assert.Equal("00001010", ConvertNumbertoBinary(10))
        Assert.Equal("10000000", ConvertNumbertoBinary(&H80))
        Assert.Equal("0A", ConvertBinarytoHex("00001010"))
        Assert.Equal("C1", ConvertBinarytoHex("11000001"))
        Assert.Equal(26, HextoNum("1A"))
        ' Each colour channel is two hex digits: &H84 = 132, &H44 = 68, &H14 = 20.
        Assert.Equal({132, 68, 20}, {getRed("844414"), getGreen("844414"), getBlue("844414")})
    End Sub

    <Fact>
    Public Sub LeftShiftSetsTheSignBitFromBitThirtyAlone()
        Assert.Equal(2L, LShift(1, 1))
        ' &H40000001 shifted once gives &H80000002. Because the literal is an Integer, CLng keeps
        ' it negative, which shows that bit 30 moves into the sign.
        Assert.Equal(CLng(&H80000002), LShift(&H40000001, 1))
    End Sub

    <Fact>
    Public Sub AnEditOfTheWrongLengthOrNotHexPutsTheOldValueBack()
        Dim window = OpenFile(&HA5)

        ' "ABC" is too long, "ZZ" is not hex and "101" is too short for binary. Each edit is
        ' undone and Bin(0) keeps &HA5.
        Type(window.dgv, 9, 0, "ABC")
        Assert.Equal("A5", window.dgv(9, 0).Value)
        Type(window.dgv, 9, 0, "ZZ")
        Assert.Equal("A5", window.dgv(9, 0).Value)
        Type(window.dgv, 8, 0, "101")
        Assert.Equal("10100101", window.dgv(8, 0).Value)
        Assert.Equal(&HA5, Bin(0))
    End Sub

    <Fact>
    Public Sub PixelsCannotBeTypedIntoAndTheSearchBoxTakesHexOnly()
        Dim window = OpenFile(0)
        window.dgv.CurrentCell = window.dgv(7, 0)
        ' Pixel column 7 refuses an editor, while code column 8 accepts one and is then cancelled.
        Assert.False(window.dgv.BeginEdit(True))
        window.dgv.CurrentCell = window.dgv(8, 0)
        Assert.True(window.dgv.BeginEdit(True))
        window.dgv.CancelEdit()

        ' The key handler swallows "G" and space by setting KeyChar to Chr(0). It passes
        ' lower-case hex, digits and backspace through.
        For Each key In "G "
            Dim press As New KeyPressEventArgs(key)
            Raise(window.txtSearch, "OnKeyPress", press)
            Assert.Equal(Chr(0), press.KeyChar)
        Next
        For Each key In "a9" & Chr(8)
            Dim press As New KeyPressEventArgs(key)
            Raise(window.txtSearch, "OnKeyPress", press)
            Assert.Equal(key, press.KeyChar)
        Next
    End Sub

    <Fact>
    Public Sub SearchStartsAfterTheCurrentRowButAtRowZeroAndEndsAtMinusOne()
        Dim window = OpenFile(&H11, &H11, 0)
        ' Search is private, so the test calls it through reflection and gets back the row it
        ' finds.
        Dim search = Function(text As String) CInt(GetType(HackoMatic3).GetMethod("Search", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(window, {text}))

        window.dgv.CurrentCell = window.dgv(9, 0)
        ' From row 0 the search includes row 0 itself. From row 1 it starts at row 2, finds "00"
        ' there (and also finds it for "0"), and gives -1 for empty text or for "11", which now
        ' lies only behind it.
        Assert.Equal(0, search("11"))
        window.dgv.CurrentCell = window.dgv(9, 1)
        Assert.Equal(2, search("00"))
        Assert.Equal(2, search("0"))
        Assert.Equal(-1, search(""))
        Assert.Equal(-1, search("11"))
    End Sub

    <Fact>
    Public Sub SaveAfterAFlipWritesTheBytesAsTheyStand()
        Dim window = OpenFile(1, 2, 3)
        window.MenuEditFlip.PerformClick()
        ' Save asks in a message box whether to flip back while Flip is checked.
        window.MenuEditFlip.Checked = False

        window.MenuFileSave.PerformClick()

        Assert.Equal(New Byte() {3, 2, 1}, File.ReadAllBytes(FileName))
    End Sub

    <Fact>
    Public Sub AFileOneByteLongerThanTheGridGetsARowPerByte()
        ' The first open leaves a one-row grid. Opening two bytes must then give one row per byte.
        OpenFile(&H81)
        Dim window = OpenFile(&H81, &H42)

        Assert.Equal(2, window.dgv.Rows.Count)
        Assert.Equal("42", window.dgv(9, 1).Value)
    End Sub

End Class
