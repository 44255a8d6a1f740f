' A stand-in for an Atari 2600 emulator, for trying Emulate > Launch: it runs no cartridge.
' It reads the file named by its argument and appends one line to emulator.log in its working
' folder: the path it was given, the working folder and the file's size in bytes.

Module Emulator
    Function Main(ByVal args() As String) As Integer
        If args.Length = 0 Then
            Console.Error.WriteLine("No cartridge file given")
            Return 1
        End If
        If Not File.Exists(args(0)) Then
            Console.Error.WriteLine("Cartridge file not found: " & args(0))
            Return 1
        End If
        Dim size As Integer = File.ReadAllBytes(args(0)).Length
        File.AppendAllText("emulator.log", args(0) & vbTab & CurDir() & vbTab & size & " bytes" & Environment.NewLine)
        Return 0
    End Function
End Module
