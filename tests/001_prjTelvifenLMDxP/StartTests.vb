Imports System.IO
Imports Xunit

Public Class StartTests
    <Fact>
    Public Sub Start_LoadShowsBasicViewWithoutFactoryTab()
        Ui.Start()
        Assert.Equal("prjTelvifenLMDxP|Application|True|False|False|", Loaded)
        Assert.True(Run(Function() Frm.MaximumSize.Width = Frm.Width))
    End Sub

    ''' <summary>
    ''' Factory mode shows the Factory tab, and a Read keeps it. The drive is this process's; it
    ''' lets go of the port for the child that starts with -f.
    ''' </summary>
    <Fact>
    Public Sub StartWithF_ShowsFactoryModeAndTab()
        Ui.Start()
        StartDrive()
        Run(Sub() Frm.SerialPort1.Close())
        Dim p As Process = Process.Start(New ProcessStartInfo("mono", """" & Path.Combine(BinDir, "prjTelvifenLMDxP.Tests.exe") & """ -f") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim strOut() As String = p.StandardOutput.ReadToEnd().Trim().Split(vbLf)
        p.WaitForExit()
        ' the title is the product name of the running exe, here this test assembly
        Assert.EndsWith("|FACTORY MODE|True|False|True|", strOut(strOut.Length - 2))
        Assert.Equal("MDM 1.07|True", strOut.Last)
    End Sub
End Class
