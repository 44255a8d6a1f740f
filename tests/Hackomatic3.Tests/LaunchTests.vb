''' <summary>
''' Launches the emulator on the file that is open and reads back the log line it writes in its
''' working folder. The test gives that run a fresh temporary folder, and it waits for the line
''' because the emulator process runs apart from the test.
''' </summary>
Public Class LaunchTests

    <Fact>
    Public Sub LaunchStartsTheEmulatorOnTheOpenFile()
        Dim folder = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(folder)
        Dim before = Environment.CurrentDirectory
        Try
            ' The emulator runs in the folder that Launch gives it, or where the program runs.
            Environment.CurrentDirectory = folder
            ' These 2048 zero bytes are the size that the log line must report.
            Dim window = OpenFile(New Byte(2047) {})
            ' EmuPath points at Emulator.exe in the test assembly's own folder.
            EmuPath = Path.Combine(Path.GetDirectoryName(GetType(LaunchTests).Assembly.Location), "Emulator.exe")

            window.MenuEmuLaunch.PerformClick()

            Dim log = Path.Combine(folder, "emulator.log")
            ' The loop polls for at most about 30 seconds. A line ending in a newline means the
            ' emulator has finished writing.
            For waited = 0 To 300
                If File.Exists(log) AndAlso File.ReadAllText(log).EndsWith(Environment.NewLine) Then Exit For
                Threading.Thread.Sleep(100)
            Next
            Dim line = File.ReadAllText(log)
            ' The line starts with the path it was given, then a tab, so it must be FileName.
            Assert.Contains(FileName & vbTab, line)
            Assert.Contains(vbTab & "2048 bytes", line)
        Finally
            Environment.CurrentDirectory = before
            Directory.Delete(folder, True)
        End Try
    End Sub

End Class
