' One test a job of the main window, past the file dialogs and message boxes that block a test.
Public Class JobTests

    ''' <summary>
    ''' Open is tested with Flip checked first, so the test can see that opening a file unchecks it.
    ''' </summary>
    <Fact>
    Public Sub OpenFillsTheGridAndKeepsTheOpenFileWhenTheNextIsTooLarge()
        Dim window = OpenFile(0)
        window.MenuEditFlip.PerformClick()
        Dim name = Path.GetTempFileName()
        File.WriteAllBytes(name, {&HA5, &H3C})

        ' Answering types the temporary file's name into the Open dialog. The status bar then
        ' counts the file's two bytes, and column 9 of row 1 shows the second byte in hex.
        Answering(name, AddressOf window.MenuFileOpen.PerformClick)
        Assert.Equal("2 bytes", window.StatBar.Items(0).Text)
        Assert.Equal("3C", window.dgv(9, 1).Value)
        Assert.False(window.MenuEditFlip.Checked)

        Dim large = Path.GetTempFileName()
        ' VB array bounds are upper indexes, so this file holds MaxFileSize + 1 bytes, one more
        ' than the limit. Any message box that the refusal raises is answered OK.
        File.WriteAllBytes(large, New Byte(MaxFileSize) {})
        Answering(large, AddressOf window.MenuFileOpen.PerformClick)
        ' After the refused open, FileName and the grid must still belong to the two-byte file.
        ' Save therefore writes &HA5, &H3C back to it and leaves the large file untouched.
        window.MenuFileSave.PerformClick()

        Assert.Equal(name, FileName)
        Assert.Equal(New Byte() {&HA5, &H3C}, File.ReadAllBytes(name))
        Assert.Equal(MaxFileSize + 1, New FileInfo(large).Length)
    End Sub

    <Fact>
    Public Sub ReloadFillsTheGridWithTheFileOnDisk()
        ' The grid is first built for two zero bytes. The file is then rewritten on disk behind
        ' it, and Flip is checked so that Reload must uncheck it.
        Dim window = OpenFile(0, 0)
        window.MenuEditFlip.PerformClick()
        File.WriteAllBytes(FileName, {&HA5, &H3C})

        window.ReloadToolStripMenuItem.PerformClick()

        Assert.False(window.MenuEditFlip.Checked)
        Assert.Equal(2, window.dgv.Rows.Count)
        ' Pixel cells carry their bit in Tag, most significant bit first. For &HA5 that is
        ' 1,0,1,0,0,1,0,1, the same digits that column 8 shows.
        Assert.Equal({"1", "0", "1", "0", "0", "1", "0", "1"}, Enumerable.Range(0, 8).Select(Function(c) window.dgv(c, 0).Tag))
        Assert.Equal("10100101", window.dgv(8, 0).Value)
        Assert.Equal("3C", window.dgv(9, 1).Value)
    End Sub

    <Fact>
    Public Sub SaveWritesTheEditedBytesToTheFile()
        Dim window = OpenFile(1, 2, 3)
        ' The value is set straight on the hex cell, with no editor open, and Save must still
        ' write it to the file.
        window.dgv(9, 1).Value = "FF"

        window.MenuFileSave.PerformClick()

        Assert.Equal(New Byte() {1, &HFF, 3}, File.ReadAllBytes(FileName))
    End Sub

    <Fact>
    Public Sub ClickingAPixelTogglesItsBit()
        Dim window = OpenFile(&H1)
        ' With black-and-white display on, a set bit's pixel is black and a clear bit's pixel is
        ' white.
        window.MenuEditBW.Checked = True

        ' Column 0 is the top bit, so the click turns &H01 into &H81 in Bin and in both code
        ' columns. A second click clears it again.
        Raise(window.dgv, "OnCellMouseClick", LeftClick(0, 0))

        Assert.Equal(&H81, Bin(0))
        Assert.Equal("10000001", window.dgv(8, 0).Value)
        Assert.Equal("81", window.dgv(9, 0).Value)
        Assert.Equal(Color.Black, window.dgv(0, 0).Style.BackColor)

        Raise(window.dgv, "OnCellMouseClick", LeftClick(0, 0))

        Assert.Equal(&H1, Bin(0))
        Assert.Equal(Color.White, window.dgv(0, 0).Style.BackColor)
    End Sub

    <Fact>
    Public Sub TypedAndPastedCodesSetTheByte()
        Dim window = OpenFile(0, &H11)
        window.MenuEditBW.Checked = True

        ' Type sets column 8's binary code "00000011", which gives hex "03". Column 7, the lowest
        ' bit, turns black. Typing "C0" in hex then clears that bit, so the pixel turns white.
        Type(window.dgv, 8, 0, "00000011")
        Assert.Equal("03", window.dgv(9, 0).Value)
        Assert.Equal(3, Bin(0))
        Assert.Equal(Color.Black, window.dgv(7, 0).Style.BackColor)

        Type(window.dgv, 9, 0, "C0")
        Assert.Equal("11000000", window.dgv(8, 0).Value)
        Assert.Equal(&HC0, Bin(0))
        Assert.Equal(Color.White, window.dgv(7, 0).Style.BackColor)

        ' A double-click opens the cell's editor first; leaving the cell must keep the paste.
        Clipboard.SetText("42")
        window.dgv.CurrentCell = window.dgv(9, 0)
        window.dgv.BeginEdit(True)
        ' The double-click pastes the clipboard's "42" into the open editor. Moving to column 8
        ' commits it as 01000010.
        Raise(window.dgv, "OnCellMouseDoubleClick", LeftClick(9, 0))
        window.dgv.CurrentCell = window.dgv(8, 0)
        Assert.Equal("01000010", window.dgv(8, 0).Value)
        Assert.Equal(&H42, Bin(0))

        ' A wrong paste puts back the value of its own cell.
        Clipboard.SetText("ABC")
        window.dgv.CurrentCell = window.dgv(9, 1)
        ' "ABC" is three characters, so the paste is refused and row 1 keeps &H11.
        Raise(window.dgv, "OnCellMouseDoubleClick", LeftClick(9, 1))
        Assert.Equal("11", window.dgv(9, 1).Value)
        Assert.Equal(&H11, Bin(1))
    End Sub

    <Fact>
    Public Sub CopyAndPasteCarryACellValue()
        Dim window = OpenFile(&HA5, 0)
        ' A pixel cell has no value to copy, and with no text to paste a code cell keeps its own.
        Clipboard.Clear()
        ' Copy from pixel column 0 leaves the clipboard empty, and a paste of nothing leaves row
        ' 1's "00".
        window.dgv.CurrentCell = window.dgv(0, 0)
        window.MenuEditCopy.PerformClick()
        window.dgv.CurrentCell = window.dgv(9, 1)
        window.MenuEditPaste.PerformClick()
        Assert.Equal("00", window.dgv(9, 1).Value)

        window.dgv.CurrentCell = window.dgv(9, 0)
        window.MenuEditCopy.PerformClick()
        Assert.Equal("A5", Clipboard.GetText())

        window.dgv.CurrentCell = window.dgv(9, 1)
        ' The paste lands while row 1's hex editor is open. Leaving the cell commits &HA5 to
        ' Bin(1) and rewrites the binary column.
        window.dgv.BeginEdit(True)
        window.MenuEditPaste.PerformClick()
        window.dgv.CurrentCell = window.dgv(9, 0)
        Assert.Equal(&HA5, Bin(1))
        Assert.Equal("10100101", window.dgv(8, 1).Value)
    End Sub

    <Fact>
    Public Sub DisplayBWSwitchesBetweenBlackAndThePaletteColour()
        ' &H1A is 00011010, so column 3 (bit 4) is set and column 0 (bit 7) is clear. Each click
        ' of the BW item swaps set pixels between the byte's palette colour and black, while clear
        ' pixels stay white.
        Dim window = OpenFile(&H1A)
        window.MenuEditBW.Checked = True

        window.MenuEditBW.PerformClick()
        Assert.Equal(GetColorfromCode(&H1A, tvType), window.dgv(3, 0).Style.BackColor)
        Assert.Equal(Color.White, window.dgv(0, 0).Style.BackColor)

        window.MenuEditBW.PerformClick()
        Assert.Equal(Color.Black, window.dgv(3, 0).Style.BackColor)
    End Sub

    <Fact>
    Public Sub ThePaletteCopiesACodeAndRecoloursTheGrid()
        Dim window = OpenFile(&H1A)
        window.MenuEditBW.Checked = False
        window.MenuEditTIANTSC.PerformClick()
        ' TIA NTSC opens the palette as the main window's only owned form. Clicking its cell at
        ' column 10, row 1 copies "A1" and shows that code and its colour in the labels.
        Dim chart = DirectCast(window.OwnedForms.Single(), Palette)
        Try
            chart.dgv.CurrentCell = chart.dgv(10, 1)
            Raise(chart.dgv, "OnCellClick", New DataGridViewCellEventArgs(10, 1))
            Assert.Equal("A1", Clipboard.GetText())
            Assert.Equal("A1", chart.lblCode.Text)
            Assert.Equal(40, chart.lblColor.Width)
            Assert.Equal(chart.dgv(10, 1).Style.BackColor, chart.lblColor.BackColor)

            ' Choosing the other TV type recolours both the palette and the main grid from the new
            ' tvType's table. Closing the palette must leave b_TIA false.
            chart.MenuTV.SelectedItem = If(tvType = "NTSC", "PAL", "NTSC")

            Assert.Equal(GetColorfromCode(&HA1, tvType), chart.dgv(10, 1).Style.BackColor)
            Assert.Equal(GetColorfromCode(&H1A, tvType), window.dgv(3, 0).Style.BackColor)
        Finally
            chart.Close()
        End Try
        Assert.False(b_TIA)
    End Sub

    <Fact>
    Public Sub FlipReversesTheBytesAndFlipsBack()
        Dim window = OpenFile(1, 2, 3)

        ' Flip reverses Bin and the rows. The second flip runs with a hex editor open and must
        ' still restore 1, 2, 3 and uncheck Flip.
        window.MenuEditFlip.PerformClick()
        Assert.Equal(New Byte() {3, 2, 1}, Bin)
        Assert.Equal("03", window.dgv(9, 0).Value)
        ' The shortcut opens the current code cell's editor under Mono.
        window.dgv.CurrentCell = window.dgv(9, 0)
        window.dgv.BeginEdit(True)

        window.MenuEditFlip.PerformClick()
        window.dgv.CurrentCell = window.dgv(8, 1)
        Assert.Equal(New Byte() {1, 2, 3}, Bin)
        Assert.Equal("01", window.dgv(9, 0).Value)
        Assert.False(window.MenuEditFlip.Checked)
    End Sub

    <Fact>
    Public Sub SearchGoesToTheNextRowHoldingTheByte()
        Dim window = OpenFile(&H22, &H11, &H22, &H11)
        ' From row 1, the search skips the current row's own &H11 and stops at row 3. The search
        ' box is expected to be 40 wide afterwards.
        window.dgv.CurrentCell = window.dgv(9, 1)
        window.txtSearch.Text = "11"

        window.MenuSearch.PerformClick()

        Assert.Equal(3, window.dgv.CurrentCell.RowIndex)
        Assert.Equal(40, window.txtSearch.Width)
    End Sub

End Class
