Imports Xunit

''' <summary>
''' Checks the program's first start and its Exit, driving it through Ui; Start runs only once, so
''' every test shares one started program.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub Start_ShowsMainFormWithNICsAndConfigTab()
        Ui.Start()
        Assert.True(Run(Function() Main.Visible))
        Assert.True(Run(Function() Main.cboNICs.Items.Count) > 0)
        Assert.Equal("127.0.0.1", Run(Function() Main.cboNICs.Items(0).ToString))
        Assert.Same(Run(Function() Main.tabConfig), StartTab)
        Assert.True(Run(Function() Main.MenuStrip1.Visible))
        ' Ui closes message boxes as they appear and keeps their texts; empty means none came up.
        Assert.Equal("", TakeMsgs())
    End Sub

    <Fact>
    Public Sub Exit_SavesTheAddressAndPortBoxes()
        Dim dir = IO.Path.Combine(IO.Path.GetTempPath(), "004exit" & Process.GetCurrentProcess.Id)
        If IO.Directory.Exists(dir) Then IO.Directory.Delete(dir, True)
        ' Runs the test assembly itself under Mono, whose entry point ExitRun.Main starts the
        ' program, types the boxes and chooses Exit.
        Dim psi As New ProcessStartInfo("mono", """" & New Uri(GetType(Ui).Assembly.CodeBase).LocalPath & """") With {.UseShellExecute = False, .RedirectStandardError = True}
        psi.EnvironmentVariables("XDG_DATA_HOME") = dir
        Using p = Process.Start(psi)
            ' Stderr is read to its end before waiting, so a full pipe cannot stall the child.
            Dim err = p.StandardError.ReadToEnd
            Assert.True(p.WaitForExit(60000))
            Assert.True(p.ExitCode = 0, err)
        End Using
        ' Single fails unless exactly one settings file was saved under the fresh directory.
        Dim saved = IO.File.ReadAllText(IO.Directory.GetFiles(dir, "user.config", IO.SearchOption.AllDirectories).Single)
        Assert.Matches("""IP_ADDRESS""[^>]*>\s*<value>127\.0\.0\.1</value>", saved)
        Assert.Matches("""REMOTE_PORT""[^>]*>\s*<value>502</value>", saved)
    End Sub
End Class
