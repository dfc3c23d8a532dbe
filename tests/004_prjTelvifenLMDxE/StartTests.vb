Imports Xunit

Public Class StartTests
    <Fact>
    Public Sub Start_ShowsMainFormWithNICsAndConfigTab()
        Ui.Start()
        Assert.True(Run(Function() Main.Visible))
        Assert.True(Run(Function() Main.cboNICs.Items.Count) > 0)
        Assert.Equal("127.0.0.1", Run(Function() Main.cboNICs.Items(0).ToString))
        Assert.Same(Run(Function() Main.tabConfig), Run(Function() Main.tabMain.SelectedTab))
        Assert.True(Run(Function() Main.MenuStrip1.Visible))
        Assert.Equal("", TakeMsgs())
    End Sub
End Class
