Public Class StartTests

    <Fact>
    Public Sub FirstStartOpensTheTitledWindowAndCreatesTheSettingsKey()
        Global.Hackomatic3.My.MyProject.Forms.HackoMatic3 = Nothing
        Microsoft.Win32.Registry.LocalMachine.DeleteSubKeyTree("Software\" & Application.ProductName, False)

        Dim window = MainWindow()

        Assert.Equal(TITLE, window.Text)
        Assert.True(window.CheckForRegistrySettings())
    End Sub

End Class
