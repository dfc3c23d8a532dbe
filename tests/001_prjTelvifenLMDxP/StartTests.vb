Imports System.IO
Imports System.IO.Ports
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

Public Class ChecksumTests
    ''' <summary>
    ''' In checksum mode serWrite sends the body, one byte that brings the body's sum to a multiple
    ''' of 128 with the high bit set, then the terminator (a probe with a known checksum).
    ''' </summary>
    <Fact>
    Public Sub SerWrite_ChecksumMode_SendsBodyChecksumTerminator()
        Ui.Start()
        PtyPair(12)
        Dim far As New SerialPort("/dev/ttyUSB13", 9600) With {.ReadTimeout = 3000}
        far.Open()
        Try
            Dim strBody As String = "pr bd,"" "",em,"" "",by,"" "",vr"
            Run(Sub()
                    If Not Frm.cboPort.Items.Contains("/dev/ttyUSB12") Then Frm.cboPort.Items.Add("/dev/ttyUSB12")
                    Frm.cboPort.SelectedItem = "/dev/ttyUSB12"
                    Frm.SetCommSettings()
                    blnCKenb = True
                    Frm.serWrite(strBody & Chr(13))
                    blnCKenb = False
                End Sub)
            Dim bReply(strBody.Length + 1) As Byte
            For i As Integer = 0 To bReply.Length - 1
                bReply(i) = CByte(far.ReadByte())
            Next
            Assert.Equal(strBody, System.Text.Encoding.ASCII.GetString(bReply, 0, strBody.Length))
            Assert.Equal(239, CInt(bReply(strBody.Length)))
            Assert.Equal(13, CInt(bReply(strBody.Length + 1)))
        Finally
            far.Close()
        End Try
    End Sub
End Class
