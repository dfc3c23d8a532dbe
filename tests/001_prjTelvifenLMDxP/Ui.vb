Imports System.IO
Imports System.IO.Ports
Imports System.Threading

''' <summary>
''' Starts the program as it starts itself (My.MyApplication names frmMain, its default instance)
''' on the UI thread of tests/Common/UiThread.vb. Message boxes are answered with their first button
''' (Yes or OK) as they appear and their texts kept in Msgs. frmMain is never closed, so no settings
''' are saved. Run with the single argument -f, this assembly starts the program in factory mode
''' and prints what Load showed and what a Read left (see Main).
''' </summary>
Public Module Ui
    Public Frm As frmMain
    ''' <summary>What Load showed: title|application frame|basic view|tabs|Factory tab|messages.</summary>
    Public Loaded As String
    Private ReadOnly ptys As New Dictionary(Of Integer, Process)
    Private ptyLock As Process
    Private drive As Process
    Private cable() As SerialPort
    ''' <summary>The lines the program sent down the cable to the stand-in drive.</summary>
    Public ReadOnly CableLines As New List(Of String)
    ''' <summary>The next line from the program that starts with this gets one bit flipped on the cable.</summary>
    Public Spoil As String
    ''' <summary>The test build's folder (the runner loads a shadow copy of this assembly).</summary>
    Public ReadOnly BinDir As String = Path.GetDirectoryName(New Uri(GetType(Ui).Assembly.CodeBase).LocalPath)

    Public Sub Start()
        If uiThread IsNot Nothing Then Return
        ' The program reads its images from the folder of the running exe, here the test host's.
        For Each strFile As String In {"NET10A.ICO", "NET10B.ICO", "Red_Ind_wSpruceBak.bmp", "Green_Ind_wSpruceBak.bmp", "Spruce_Ind_wSpruceBak.bmp"}
            If Not File.Exists(Path.Combine(Application.StartupPath, strFile)) Then File.Copy(Path.Combine(BinDir, strFile), Path.Combine(Application.StartupPath, strFile))
        Next
        Frm = CType(StartUi(Function() CreateMainForm(New Global.prjTelvifenLMDxP.My.MyApplication())), frmMain)
        Thread.Sleep(300)
        Loaded = Run(Function() Frm.Text & "|" & Frm.fraAppSelect.Text & "|" & Frm.fraBasic.Visible & "|" & Frm.tabMain.Visible & "|" & Frm.tabMain.TabPages.Contains(Frm.tbgFactory) & "|" & TakeMsgs())
    End Sub

    Private Sub Answer(frm As Form)
        If frm.Visible AndAlso KeepMessageBox(frm, True) Then CType(frm.GetType.GetField("buttons", NP).GetValue(frm), Button())(0).PerformClick()
    End Sub

    ''' <summary>A user's click on a control: its Click event.</summary>
    Public Sub Click(ctl As Control)
        GetType(Control).GetMethod("OnClick", NP).Invoke(ctl, {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Starts a command that ends with this test process: it is stopped when its standard input
    ''' closes (Quit, or the process ending).
    ''' </summary>
    Public Function Spawn(strCmd As String) As Process
        Return Process.Start(New ProcessStartInfo("sh", "-c """ & strCmd & " & trap 'kill $!' EXIT; cat >/dev/null""") With {.UseShellExecute = False, .RedirectStandardInput = True})
    End Function

    Public Sub Quit(p As Process)
        p.StandardInput.Close()
        p.WaitForExit()
    End Sub

    ''' <summary>
    ''' A socat pseudo-terminal pair: the program opens /dev/ttyUSB{n}, the other end is
    ''' /dev/ttyUSB{n+1}; a pair made before is ended first. The first call waits until no other
    ''' test process holds the pairs, and holds them until this one ends.
    ''' </summary>
    Private Sub PtyPair(n As Integer)
        Dim far As String = "/dev/ttyUSB" & (n + 1)
        If ptyLock Is Nothing Then
            ptyLock = Process.Start(New ProcessStartInfo("flock", "/tmp/001-ptys.lock -c 'echo held; exec cat >/dev/null'") With {.UseShellExecute = False, .RedirectStandardInput = True, .RedirectStandardOutput = True})
            ptyLock.StandardOutput.ReadLine()
        End If
        If ptys.ContainsKey(n) Then Quit(ptys(n))
        File.Delete(far)
        ptys(n) = Spawn("socat pty,raw,echo=0,link=/dev/ttyUSB" & n & " pty,raw,echo=0,link=" & far)
        Dim t As DateTime = Now.AddSeconds(5)
        While Not File.Exists(far) And Now < t
            Thread.Sleep(50)
        End While
    End Sub

    ''' <summary>
    ''' Starts a fresh stand-in drive (the one before is ended) and chooses its port in the refreshed
    ''' port list, as a user does, and opens it. The program's side is /dev/ttyUSB20, the drive's
    ''' /dev/ttyUSB21; or, with a cable in this process from 21 to 22, the drive listens on 23.
    ''' </summary>
    Public Sub StartDrive(Optional blnCable As Boolean = False)
        If drive IsNot Nothing Then Quit(drive)
        If cable IsNot Nothing Then Array.ForEach(cable, Sub(p) p.Close())
        PtyPair(20)
        If blnCable Then
            PtyPair(22)
            ' The relays end once the cable is closed, which the test domain's unload waits for.
            If cable Is Nothing Then AddHandler AppDomain.CurrentDomain.DomainUnload, Sub() Array.ForEach(cable, Sub(p) p.Close())
            cable = {New SerialPort("/dev/ttyUSB21", 9600), New SerialPort("/dev/ttyUSB22", 9600)}
            Array.ForEach(cable, Sub(p) p.Open())
            CableLines.Clear()
            Dim ends() As SerialPort = cable
            For Each pass As ThreadStart In {Sub() Relay(ends(0), ends(1), True), Sub() Relay(ends(1), ends(0), False)}
                Call New Thread(pass) With {.IsBackground = True}.Start()
            Next
        End If
        drive = Spawn("mono '" & Path.Combine(BinDir, "Drive.exe") & "' /dev/ttyUSB" & If(blnCable, 23, 21))
        Thread.Sleep(1500)
        ChoosePort()
    End Sub

    ''' <summary>Chooses /dev/ttyUSB20 in the refreshed port list, as a user does, and opens it.</summary>
    Public Sub ChoosePort()
        Run(Sub()
                Click(Frm.cboPort)
                Frm.cboPort.SelectedItem = "/dev/ttyUSB20"
                Frm.SetCommSettings()
            End Sub)
    End Sub

    ''' <summary>
    ''' Passes bytes on until the cable is closed: the program's lines whole (see Spoil and
    ''' CableLines), the drive's as they come. It reads only what has come: a Read blocked in
    ''' Mono's poll does not end when the port is closed, and once a signal breaks the poll, it polls
    ''' the port's file number again, which by then may be another file's (seen: a pipe's writing
    ''' end, for ever), and the test domain never unloads.
    ''' </summary>
    Private Sub Relay(source As SerialPort, target As SerialPort, blnLines As Boolean)
        Dim bIn(255) As Byte
        Dim bLine As New List(Of Byte)
        Try
            Do
                If source.BytesToRead = 0 Then Thread.Sleep(20) : Continue Do
                bLine.AddRange(bIn.Take(source.Read(bIn, 0, If(blnLines, 1, bIn.Length))))
                If blnLines And bLine.Last <> 13 And bLine.Last <> 10 Then Continue Do
                Dim strLine As String = New String(bLine.Select(Function(b) ChrW(b)).ToArray)
                If blnLines Then CableLines.Add(strLine)
                If Spoil IsNot Nothing AndAlso blnLines AndAlso strLine.StartsWith(Spoil) Then bLine(2) = bLine(2) Xor CByte(1) : Spoil = Nothing
                target.Write(bLine.ToArray, 0, bLine.Count)
                bLine.Clear()
            Loop
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Factory-mode child: Load with the command line "-f", then what it showed; then a Read from
    ''' the drive that the parent started, and whether the Factory tab is still there.
    ''' </summary>
    Public Sub Main()
        Start()
        Console.WriteLine(Loaded)
        ChoosePort()
        Run(Sub() Frm.cmdRecall.PerformClick())
        Console.WriteLine(Run(Function() Frm.fraMain.Text & "|" & Frm.tabMain.TabPages.Contains(Frm.tbgFactory)))
    End Sub
End Module
