Imports System.IO
Imports Xunit

Public Class StartTests
    <Fact>
    Public Sub Start_LoadShowsBasicViewWithoutFactoryTab()
        Ui.Start()
        Assert.Equal("prjTelvifenLMDxP|Application|True|False|False|", Loaded)
        Assert.True(Run(Function() Frm.MaximumSize.Width = Frm.Width))
    End Sub

    <Fact>
    Public Sub StartWithF_ShowsFactoryModeAndTab()
        Dim p As Process = Process.Start(New ProcessStartInfo("mono", """" & Path.Combine(BinDir, "prjTelvifenLMDxP.Tests.exe") & """ -f") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim strOut As String = p.StandardOutput.ReadToEnd()
        p.WaitForExit()
        ' the title is the product name of the running exe, here this test assembly
        Assert.EndsWith("|FACTORY MODE|True|False|True|", strOut.Trim().Split(vbLf).Last)
    End Sub
End Class
