Public Class MendTests

    <Fact>
    Public Sub SettingsSavedByExitComeBackOnTheNextStart()
        Dim window = MainWindow()
        window.Location = New Point(100, 50)
        window.MenuEditBW.Checked = False
        EmuPath = "/opt/emulator/Emulator.exe"

        window.MenuFileExit.PerformClick()
        EmuPath = Nothing
        window = MainWindow()

        Assert.Equal(New Point(100, 50), window.Location)
        Assert.False(window.MenuEditBW.Checked)
        Assert.Equal("/opt/emulator/Emulator.exe", EmuPath)
    End Sub

    <Fact>
    Public Sub AFileOneByteLongerThanTheGridGetsARowPerByte()
        OpenFile(&H81)
        Dim window = OpenFile(&H81, &H42)

        Assert.Equal(2, window.dgv.Rows.Count)
        Assert.Equal("42", window.dgv(9, 1).Value)
    End Sub

End Class
