Imports System.Net.Sockets

''' <summary>
''' Terminal panel for one connection, ANSI_Win(iComCt): the SerComm screen, the link to the
''' device over the serial port or over TCP (port 503 of IPAddress), the function keys of the
''' current group and the connection's settings. ANSI_Win(iComCt).Connected follows the link.
''' </summary>
Public Class userctlTerminal
    Friend iComCt As Integer                                    'Terminal Index
    Private tcpTerm As TcpClient                                'TCP Link
    Private bFilling As Boolean

    Public Sub New()
        ' The terminal is built while iActiveCom names its connection.
        iComCt = iActiveCom
        InitializeComponent()
    End Sub

    Private Sub userctlTerminal_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If IsNothing(strTerminator) OrElse strTerminator.Length = 0 Then strTerminator = vbCr
        With ANSI_Win(iComCt)
            vellenoComm.FontName = .Font.Font
            vellenoComm.FontSize = .Font.Size
            vellenoComm.ctlForeColor = .ForeColor
            vellenoComm.ctlBackColor = .BackColor
            vellenoComm.TabSize = .TabSize
            vellenoComm.CursorType = .BlockCursor
            vellenoComm.DTREnable = .DTRActive
            vellenoComm.RTSEnable = .RTSActive
            pnlKeys.Visible = True
        End With
        Fill_Func_Keys()
        ' A connection saved as connected is opened again.
        If ANSI_Win(iComCt).Connected Then Connect_Comm(True) Else DisplayCommSettings()
    End Sub

    ''' <summary>
    ''' Opens or closes the link named by ANSI_Win(iComCt) and records the result in its Connected
    ''' flag.
    ''' </summary>
    Friend Sub Connect_Comm(ByVal bConnect As Boolean)
        With ANSI_Win(iComCt)
            tmrTCP.Enabled = False
            If tcpTerm IsNot Nothing Then tcpTerm.Close()
            tcpTerm = Nothing
            vellenoComm.PortOpen = False
            If bConnect Then
                If .TCPIPEnabled Then
                    Try
                        tcpTerm = New TcpClient(.IPAddress, 503)
                        tmrTCP.Enabled = True
                    Catch ex As Exception
                        tcpTerm = Nothing
                        MDMsgBox(.IPAddress & ": " & ex.Message, MsgBoxStyle.Exclamation, MSGBOX_Msg_8)
                    End Try
                Else
                    vellenoComm.Settings = .Settings
                    vellenoComm.CommPort = .Port
                    vellenoComm.PortOpen = True
                    ' SerComm reports a failed open only through OnComm, so the port is asked.
                    If Not vellenoComm.PortOpen Then MDMsgBox(MSGBOX_Msg_28 & ": Com" & .Port, MsgBoxStyle.Exclamation, MSGBOX_Msg_8)
                End If
            End If
            .Connected = (tcpTerm IsNot Nothing) OrElse vellenoComm.PortOpen
        End With
        DisplayCommSettings()
    End Sub

    ''' <summary>
    ''' Sends strData one character (one byte) at a time. With bDelay, serial sends pause CharDelay
    ''' after each character and LineDelay + 10 ms after strTerminator; TCP sends pause
    ''' TCP_LineDelay after strTerminator.
    ''' </summary>
    Friend Sub Send_To_Comm(ByVal strData As String, ByVal bDelay As Boolean)
        Dim strSend As String
        Dim bData(0) As Byte
        With ANSI_Win(iComCt)
            If Not .Connected Then
                MDMsgBox(MSGBOX_Msg_7, MsgBoxStyle.Information, MSGBOX_Msg_8)
                Exit Sub
            End If
            For iPtr As Integer = 1 To Len(strData)
                strSend = Mid(strData, iPtr, 1)
                Try
                    If .TCPIPEnabled Then
                        ' The byte that Asc gives, as SerComm.Output sends over serial.
                        bData(0) = CByte(Asc(strSend))
                        tcpTerm.GetStream().Write(bData, 0, 1)
                    Else
                        vellenoComm.Output = strSend
                    End If
                Catch ex As Exception
                    MDMsgBox(ex.Message, MsgBoxStyle.Information, MSGBOX_Msg_8)
                    Exit Sub
                End Try
                If bDelay Then
                    If strSend = strTerminator Then
                        Delay_MSec(If(.TCPIPEnabled, .TCP_LineDelay, If(.LineDelay > 0, .LineDelay + 10, 0)))
                    ElseIf Not .TCPIPEnabled Then
                        Delay_MSec(.CharDelay)
                    End If
                End If
            Next iPtr
        End With
    End Sub

    Private Sub Delay_MSec(ByVal lMSec As Long)
        Dim swDelay As Stopwatch = Stopwatch.StartNew()
        Do While swDelay.ElapsedMilliseconds < lMSec
            Application.DoEvents()
            Threading.Thread.Sleep(1)
        Loop
    End Sub

    ''' <summary>
    ''' Shows the port and settings (or the TCP address) and the link state.
    ''' </summary>
    Friend Sub DisplayCommSettings()
        With ANSI_Win(iComCt)
            If .TCPIPEnabled Then
                lblSettings.Text = .IPAddress & " : 503"
            Else
                lblSettings.Text = "Com" & .Port & " : " & .Settings
            End If
            bFilling = True
            ckbConnect.Checked = .Connected
            bFilling = False
            ckbConnect.Text = If(.Connected, "Disconnect", "Connect")
        End With
    End Sub

    ''' <summary>
    ''' Puts the captions of the current group's five keys on the function-key buttons.
    ''' </summary>
    Friend Sub Fill_Func_Keys()
        With ANSI_Win(iComCt)
            Dim bShow As Boolean = .FKey_En AndAlso Not IsNothing(.FuncKey)
            btnFGroup.Visible = bShow
            For iKey As Integer = 1 To 5
                Dim btn As Button = FuncButton(iKey)
                btn.Visible = bShow
                If bShow Then
                    btn.Text = .FuncKey((.FuncGrp - 1) * 5 + iKey).Caption
                    If String.IsNullOrEmpty(btn.Text) Then btn.Text = "F" & iKey
                End If
            Next
            If bShow Then btnFGroup.Text = .FuncGrpName(.FuncGrp)
        End With
    End Sub

    Private Function FuncButton(ByVal iKey As Integer) As Button
        Return {btnF1, btnF2, btnF3, btnF4, btnF5}(iKey - 1)
    End Function

    ''' <summary>
    ''' Opens the settings panel on the connection's port, settings and TCP address.
    ''' </summary>
    Friend Sub Get_Set_Terminal_Settings(ByVal sender As Object)
        With ANSI_Win(iComCt)
            nudPort.Value = Math.Max(1, Math.Min(99, .Port))
            cboBaud.Text = .Settings
            ckbTCPIP.Checked = .TCPIPEnabled
            txtIPAddress.Text = .IPAddress
        End With
        gbxSettings.Visible = True
        gbxSettings.BringToFront()
    End Sub

    Private Sub btnSetOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSetOK.Click
        Dim bConnected As Boolean = ANSI_Win(iComCt).Connected
        gbxSettings.Visible = False
        ' The link is reopened with the new settings when it was open.
        If bConnected Then Connect_Comm(False)
        With ANSI_Win(iComCt)
            .Port = CInt(nudPort.Value)
            .Settings = cboBaud.Text
            .TCPIPEnabled = ckbTCPIP.Checked
            .IPAddress = txtIPAddress.Text.Trim
            .Window.Changed = True
        End With
        If bConnected Then Connect_Comm(True) Else DisplayCommSettings()
    End Sub

    Private Sub btnSetCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSetCancel.Click
        gbxSettings.Visible = False
    End Sub

    Private Sub ckbConnect_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckbConnect.CheckedChanged
        If Not bFilling Then Connect_Comm(ckbConnect.Checked)
    End Sub

    ''' <summary>
    ''' Typed characters, Enter and Backspace included, go to the device, whose echo shows them.
    ''' </summary>
    Private Sub vellenoComm_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles vellenoComm.KeyPress
        Send_To_Comm(e.KeyChar, False)
    End Sub

    ''' <summary>
    ''' F1 to F5 play the function keys of the current group.
    ''' </summary>
    Private Sub vellenoComm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles vellenoComm.KeyDown
        If e.KeyCode >= Keys.F1 And e.KeyCode <= Keys.F5 And btnF1.Visible Then Play_Func_Key(e.KeyCode - Keys.F1 + 1)
    End Sub

    Private Sub vellenoComm_OnComm(ByVal iEvent As Integer, ByVal iEventType As Integer) Handles vellenoComm.OnComm
        If iEvent = CommPort.SerComm.DATA_RECEIVED And vellenoComm.PortOpen Then
            Dim bytIn() As Byte = vellenoComm.Input
            Show_Received(bytIn)
        End If
    End Sub

    Private Sub tmrTCP_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrTCP.Tick
        Try
            Dim iCount As Integer = tcpTerm.Available
            If iCount = 0 Then Exit Sub
            Dim bytIn(iCount - 1) As Byte
            iCount = tcpTerm.GetStream().Read(bytIn, 0, iCount)
            Array.Resize(bytIn, iCount)
            Show_Received(bytIn)
        Catch ex As Exception
            Connect_Comm(False)
        End Try
    End Sub

    ''' <summary>
    ''' Received bytes go to the screen and, while a capture runs, to the capture file.
    ''' </summary>
    Private Sub Show_Received(ByVal bytIn() As Byte)
        If bytIn.Length = 0 Then Exit Sub
        vellenoComm.Disp = bytIn
        If bCapture_OK Then Print(iCapt_FileNum, System.Text.Encoding.GetEncoding(28591).GetString(bytIn))
    End Sub

    Private Sub btnF_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnF1.MouseUp, btnF2.MouseUp, btnF3.MouseUp, btnF4.MouseUp, btnF5.MouseUp
        Dim iKey As Integer = CInt(Mid(CType(sender, Button).Name, 5))
        If e.Button = MouseButtons.Right Then
            ' The right button opens the key editor on this key.
            iFunc_Index = iKey
            iSelected_Func = (ANSI_Win(iComCt).FuncGrp - 1) * 5 + iKey
            frmFuncKeys.ShowDialog(Me.ParentForm)
            ' Under Mono a dialog that disposes itself leaves its owner disabled.
            Me.ParentForm.Enabled = True
        Else
            Play_Func_Key(iKey)
        End If
        vellenoComm.Focus()
    End Sub

    ''' <summary>
    ''' The left button steps to the next group and the right button to the one before.
    ''' </summary>
    Private Sub btnFGroup_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnFGroup.MouseUp
        With ANSI_Win(iComCt)
            If e.Button = MouseButtons.Right Then .FuncGrp -= 1 Else .FuncGrp += 1
            If .FuncGrp > .FuncGrpCt Then .FuncGrp = 1
            If .FuncGrp < 1 Then .FuncGrp = .FuncGrpCt
        End With
        Fill_Func_Keys()
        vellenoComm.Focus()
    End Sub

    ''' <summary>
    ''' Sends key iKey of the current group, playing its macro codes (frmFuncKeys): ^C ^G ^I ^J ^M
    ''' ^[ send that control character, ^p and ^m pause 1000 and 50 ms, ^dN pauses N ms, ^rN plays
    ''' the key N times in all, ^c and ^o turn the capture on and off, ^fN plays key N of the group.
    ''' ^t1 and ^t0 (timer) and ^v (variable) name actions that the code does not hold, so they send
    ''' nothing.
    ''' </summary>
    Friend Sub Play_Func_Key(ByVal iKey As Integer)
        Dim strData As String
        Dim i As Integer = 1
        Dim iRepeat As Integer = -1
        With ANSI_Win(iComCt)
            strData = .FuncKey((.FuncGrp - 1) * 5 + iKey).Data & ""
        End With
        If strData.Length > 0 And Not ANSI_Win(iComCt).Connected Then
            MDMsgBox(MSGBOX_Msg_7, MsgBoxStyle.Information, MSGBOX_Msg_8)
            Exit Sub
        End If
        bFuncAbort = False
        Do While i <= strData.Length And Not bFuncAbort
            Dim strChr As String = Mid(strData, i, 1)
            If strChr = "^" And i < strData.Length Then
                Dim strCode As String = Mid(strData, i + 1, 1)
                i += 2
                ' The digits after ^d, ^r, ^f and ^t give their number.
                Dim strNum As String = ""
                Do While i <= strData.Length AndAlso Char.IsDigit(strData(i - 1)) AndAlso "drft".Contains(strCode)
                    strNum &= Mid(strData, i, 1)
                    i += 1
                Loop
                Select Case strCode
                    Case "p"
                        Delay_MSec(1000)
                    Case "m"
                        Delay_MSec(50)
                    Case "d"
                        Delay_MSec(CLng(Val(strNum)))
                    Case "r"
                        If iRepeat < 0 Then iRepeat = CInt(Val(strNum)) - 1
                        If iRepeat > 0 Then iRepeat -= 1 : i = 1
                    Case "c"
                        bCapture_OK = (iCapt_FileNum > 0)
                    Case "o"
                        bCapture_OK = False
                    Case "f"
                        If Val(strNum) >= 1 And Val(strNum) <= 5 And Val(strNum) <> iKey Then Play_Func_Key(CInt(Val(strNum)))
                    Case "@" To "_"
                        Send_To_Comm(Chr(Asc(strCode) - 64), True)
                End Select
            Else
                Send_To_Comm(strChr, True)
                i += 1
            End If
        Loop
    End Sub

    Private Sub userctlTerminal_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        If tcpTerm IsNot Nothing Then tcpTerm.Close()
    End Sub

End Class
