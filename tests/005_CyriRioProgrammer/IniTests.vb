Imports System.IO
Imports Xunit

''' <summary>
''' The preferences file as INI_Routines reads and writes it (GetIni*/WriteIniString over the
''' kernel32 stand-in).
''' </summary>
Public Class IniTests
    <Fact>
    Public Sub SettingsRoundTripThroughTheIniRoutines()
        Directory.CreateDirectory(Work)
        strIniFileName = Path.Combine(Work, "roundtrip.ltm")
        File.Delete(strIniFileName)
        ' Written as WriteSetupInfo writes them ([Pgm_n]); read back as GetSetupInfo reads them ([PGM_n]).
        WriteIniString("Pgm_1", "Name", "First")
        WriteIniString("Pgm_1", "Left", "-12")
        WriteIniString("Comm_1", "F1", "Go" & Chr(149) & "ma 100^M")
        WriteIniString("Pgm_1", "Name", "Axis Demo")
        Assert.Equal("Axis Demo", GetIniString("PGM_1", "name", ""))
        Assert.Equal(-12, GetIniInt("PGM_1", "Left", 0))
        Assert.Equal(-12L, GetIniLng("PGM_1", "Left", 0))
        Assert.True(GetIniBol("PGM_1", "Left", 0))
        Assert.Equal("dflt", GetIniString("PGM_1", "Missing", "dflt"))
        Assert.Equal(7, GetIniInt("Nowhere", "X", 7))
        Dim fk = fkGet_INI_Func_Key("Comm_1", 1)
        Assert.Equal("Go", fk.Caption)
        Assert.Equal("ma 100^M", fk.Data)
        Assert.Single(File.ReadAllLines(strIniFileName).Where(Function(l) l.StartsWith("Name=")))
    End Sub
End Class
