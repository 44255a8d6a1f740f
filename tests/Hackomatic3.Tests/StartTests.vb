''' <summary>
''' Checks what a start of the main window does with the settings key in the registry: a first start
''' creates it, and Exit saves settings that the next start reads back.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub FirstStartOpensTheTitledWindowAndCreatesTheSettingsKey()
        ' Clearing the default instance makes MainWindow build and load a new window. The deleted
        ' key is not required to exist.
        Global.Hackomatic3.My.MyProject.Forms.HackoMatic3 = Nothing
        Microsoft.Win32.Registry.LocalMachine.DeleteSubKeyTree("Software\" & Application.ProductName, False)

        Dim window = MainWindow()

        Assert.Equal(TITLE, window.Text)
        Assert.True(window.CheckForRegistrySettings())
    End Sub

    <Fact>
    Public Sub SettingsSavedByExitComeBackOnTheNextStart()
        Dim window = MainWindow()
        window.Location = New Point(100, 50)
        window.MenuEditBW.Checked = False
        EmuPath = "/opt/emulator/Emulator.exe"

        window.MenuFileExit.PerformClick()
        ' EmuPath is cleared so that only the restarted window's load can bring the path back.
        EmuPath = Nothing
        window = MainWindow()

        Assert.Equal(New Point(100, 50), window.Location)
        Assert.False(window.MenuEditBW.Checked)
        Assert.Equal("/opt/emulator/Emulator.exe", EmuPath)
    End Sub

End Class
