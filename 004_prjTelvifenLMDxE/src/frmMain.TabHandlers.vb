Imports System.Net
Imports System.Net.NetworkInformation

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Local NICs "
    ''' <summary>
    ''' Lists the IPv4 addresses of the machine's interfaces in cboNICs, with their subnet masks,
    ''' names and descriptions, and selects the first. Load binds to addys(0), so the list always
    ''' keeps one entry: the Any address when no interface has IPv4.
    ''' </summary>
    Private Sub cmdRefNICs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefNICs.Click
        Dim lstAddys As New List(Of IPAddress), lstSubnets As New List(Of String)
        Dim lstNam As New List(Of String), lstDesc As New List(Of String)
        Try
            ' No filter on OperationalStatus: Mono reports Unknown for the loopback interface.
            For Each nic As NetworkInterface In NetworkInterface.GetAllNetworkInterfaces()
                For Each uni As UnicastIPAddressInformation In nic.GetIPProperties.UnicastAddresses
                    If uni.Address.AddressFamily = Sockets.AddressFamily.InterNetwork Then
                        lstAddys.Add(uni.Address)
                        lstSubnets.Add(If(uni.IPv4Mask Is Nothing, "", uni.IPv4Mask.ToString))
                        lstNam.Add(nic.Name)
                        lstDesc.Add(nic.Description)
                    End If
                Next
            Next
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
        If lstAddys.Count = 0 Then
            lstAddys.Add(IPAddress.Any) : lstSubnets.Add("") : lstNam.Add("") : lstDesc.Add("No IPv4 interface")
        End If
        addys = lstAddys.ToArray : strSubnets = lstSubnets.ToArray
        strNICnam = lstNam.ToArray : strNICdesc = lstDesc.ToArray
        cboNICs.Items.Clear()
        For Each addy As IPAddress In addys
            cboNICs.Items.Add(addy.ToString)
        Next
        cboNICs.SelectedIndex = 0
        lblNICdesc.Text = strNICdesc(0) & "  " & strSubnets(0)
    End Sub
#End Region

#Region " PROFINET mnemonic lists "
    ''' <summary>
    ''' Fills cboPNmnem2 with the input codes that fit the type in the register's label.
    ''' </summary>
    Private Sub BuildPNIOmnemLst2(ByVal cont As Control)
        FillPNIOmnemLst(cont.Text, cboPNmnem2, cmdAddMnem2, strU32ilst, strI32ilst, strU16ilst, strU8ilst)
    End Sub

    ''' <summary>
    ''' Fills cboPNmnem with the output codes that fit the type in the register's label.
    ''' </summary>
    Private Sub BuildPNIOmnemLst(ByVal cont As Control)
        FillPNIOmnemLst(cont.Text, cboPNmnem, cmdAddMnem, strU32olst, strI32olst, strU16olst, strU8olst)
    End Sub

    ''' <summary>
    ''' The label ends in its type: "(U32)", "(I32)", "(U16)" or "(U8)" get the matching list.
    ''' "(Str)", "(Tggl)" and "[U8]" registers are fixed, so they get no list and Add stays off.
    ''' </summary>
    Private Sub FillPNIOmnemLst(ByVal strLabel As String, ByVal cbo As ComboBox, ByVal cmdAdd As Button,
                                ByVal lstU32() As String, ByVal lstI32() As String, ByVal lstU16() As String, ByVal lstU8() As String)
        Dim lst() As String = Nothing
        If InStr(strLabel, "(U32)") > 0 Then lst = lstU32
        If InStr(strLabel, "(I32)") > 0 Then lst = lstI32
        If InStr(strLabel, "(U16)") > 0 Then lst = lstU16
        If InStr(strLabel, "(U8)") > 0 Then lst = lstU8
        If lst Is Nothing Then Exit Sub
        cbo.Items.AddRange(lst)
        cbo.SelectedIndex = 0
        cmdAdd.Enabled = True
    End Sub
#End Region

#Region " Configuration frames (port 503, Config tab) "
    ''' <summary>
    ''' Sends a write in the form of cmdIPaddywrite_Click: the command byte, ':', the fixed key
    ''' "6102", ':', then the data. Returns what send_socket returns.
    ''' </summary>
    Private Function SendCfgWrite(ByVal ucCmd As Byte, ByVal ParamArray ucData() As Byte) As Integer
        Dim strSnd() As Byte = {ucCmd, 58, Asc("6"), Asc("1"), Asc("0"), Asc("2"), 58}
        Return send_socket(strSnd.Concat(ucData).ToArray, 1)
    End Function

    ''' <summary>
    ''' Sends a read in the form of cmdIPaddyread_Click: the command byte and two ':'-led fields of
    ''' 255 filler.
    ''' </summary>
    Private Sub SendCfgRead(ByVal ucCmd As Byte)
        send_socket(New Byte() {ucCmd, 58, 255, 255, 255, 255, 58, 255, 255, 255, 255}, 1)
    End Sub

    Private Sub cmdGatwayWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGatwayWrite.Click
        Try
            fraIPaddy.ForeColor = Color.Blue
            fraIPaddy.Text = "IP Address /Subnet Mask/Alt.SEM Port"
            ' The code names no command byte for the gateway: 0x81 is inferred, the byte that
            ' precedes the gateway (bytes 16-19) in the Read All record, as 0x7B precedes the mask.
            SendCfgWrite(&H81, CByte(txtGateWY3.Text), CByte(txtGateWY2.Text), CByte(txtGateWY1.Text), CByte(txtGateWY0.Text))
        Catch myEX As Exception
            fraIPaddy.ForeColor = Color.Red
        End Try
    End Sub

    Private Sub cmdAltSEMportWR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAltSEMportWR.Click
        Try
            fraIPaddy.ForeColor = Color.Blue
            fraIPaddy.Text = "IP Address /Subnet Mask/Alt.SEM Port"
            ' The port goes high byte first, as the Read All record holds it in bytes 13-14. The
            ' command byte 0x82 is inferred, the byte that precedes the port in that record.
            Dim usPort As UShort = CUShort(txtSEMaltPort.Text)
            SendCfgWrite(&H82, CByte(usPort >> 8), CByte(usPort And &HFF))
        Catch myEX As Exception
            fraIPaddy.ForeColor = Color.Red
        End Try
    End Sub

    Private Sub txtSEMaltPort_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSEMaltPort.TextChanged
        ' Blue marks an edit not yet written; the Read All record and the "!OK" ack turn it black.
        txtSEMaltPort.ForeColor = Color.Blue
    End Sub

    Private Sub cmdSetApp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSetApp.Click
        fraApp.ForeColor = Color.Blue
        ' 0x80 is inferred: the Read All record carries the application byte after the tag 0x80.
        SendCfgWrite(&H80, Build_ApplicationByte(cboApp.SelectedIndex))
    End Sub

    Private Sub cmdProfiDn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdProfiDn.Click
        fraIPaddy.ForeColor = Color.Blue
        fraIPaddy.Text = "IP Address /Subnet Mask/Alt.SEM Port"
        ' The name fills 32 characters, as the Read All record holds it in bytes 25-56. The
        ' command byte 0x85 is inferred, the byte that precedes the name in that record.
        SendCfgWrite(&H85, System.Text.Encoding.ASCII.GetBytes(txtPNIOdn.Text.PadRight(32)))
    End Sub

    Private Sub cmdReadAppVer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReadAppVer.Click
        fraEthVER.ForeColor = Color.Blue
        ' The request is the tag that the reply starts with.
        send_socket(System.Text.Encoding.ASCII.GetBytes("@VER"), 1)
    End Sub

    Private Sub cmdTFaddyread_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTFaddyread.Click
        fraTftpd.ForeColor = Color.Blue
        SendCfgRead(&H7D)
    End Sub

    Private Sub cmdTFaddywrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTFaddywrite.Click
        Try
            fraTftpd.ForeColor = Color.Blue
            fraTftpd.Text = "Tftpd Server IP"
            SendCfgWrite(&H7D, CByte(txtTFaddy3.Text), CByte(txtTFaddy2.Text), CByte(txtTFaddy1.Text), CByte(txtTFaddy0.Text))
        Catch myEX As Exception
            fraTftpd.ForeColor = Color.Red
        End Try
    End Sub

    Private Sub cmdLocalIP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLocalIP.Click
        ' The address of the chosen NIC, which the TFTP server answers from.
        Dim ucIP() As Byte = l_LocalEP.Address.GetAddressBytes
        txtTFaddy3.Text = ucIP(0)
        txtTFaddy2.Text = ucIP(1)
        txtTFaddy1.Text = ucIP(2)
        txtTFaddy0.Text = ucIP(3)
    End Sub

    Private Sub cmdTfFileNMread_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTfFileNMread.Click
        fraTftpdFile.ForeColor = Color.Blue
        SendCfgRead(&H7C)
    End Sub

    Private Sub cmdTfFileNMwrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTfFileNMwrite.Click
        fraTftpdFile.ForeColor = Color.Blue
        fraTftpdFile.Text = "Ethernet Upgrade File Name"
        SendCfgWrite(&H7C, System.Text.Encoding.ASCII.GetBytes(txtTfFileName.Text))
    End Sub

    Private Sub cmdTftpImageName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTftpImageName.Click
        Try
            ofdOpenTftpdFileName.Filter = "Ethernet upgrade files(*.S19)|*.S19"
            ofdOpenTftpdFileName.InitialDirectory = CurDir()
            If ofdOpenTftpdFileName.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                ' As frmTFTP's Browse: the TFTP server sends this file when the module asks for
                ' its name.
                strTftpd_path = ofdOpenTftpdFileName.FileName
                strTftpd_file = System.IO.Path.GetFileName(strTftpd_path)
                txtTfFileName.Text = strTftpd_file
                cmdTfFileNMwrite_Click(sender, e)
            End If
        Catch myEX As Exception
            MsgBox(myEX.ToString)
        End Try
    End Sub

    Private Sub cmdClearBroadcast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClearBroadcast.Click
        txtBroadcast.Text = ""
    End Sub

    Private Sub cmdBDsync_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBDsync.Click
        fraCC700.ForeColor = Color.Blue
        SendCfgRead(&H84)
    End Sub

    Private Sub mnuGatewatSyncVisb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuGatewatSyncVisb.Click
        fraCC700.Visible = True
    End Sub

    Private Sub lblCloseGatewayVisb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblCloseGatewayVisb.Click
        fraCC700.Visible = False
    End Sub

    Private Sub mnuUpgrade_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUpgrade.Click
        If Not txtPortNo.Text = "503" Or cmdConnect.Text = "Connect" Then
            MsgBox("This feature is only available on port 503. Unit must be connected.", MsgBoxStyle.Critical, "Error")
            Exit Sub
        End If
        If MsgBox("Put the unit in Ethernet firmware upgrade mode?" & vbCrLf & "It then asks the TFTP server for its upgrade file when its power is cycled.", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Upgrade!") <> MsgBoxResult.Yes Then Exit Sub
        ' The "#OK" reply is decoded on the Config tab.
        tabMain.SelectedIndex = TABCFG_IDX
        SendCfgWrite(&H23)
    End Sub
#End Region

#Region " Local NIC, TFTP server "
    Private Sub cmdSelectNIC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSelectNIC.Click
        Dim i As Integer = cboNICs.SelectedIndex
        If i < 0 Then Exit Sub
        ' Later connections, broadcasts and the TFTP server's data all go out from this address.
        l_LocalEP = New IPEndPoint(addys(i), 0)
        csSock.Bind(l_LocalEP)
        l_LocEPxfer = l_LocalEP
        lblNICdesc.Text = strNICdesc(i) & "  " & strSubnets(i)
    End Sub

    Private Sub mnuTFTPserver_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTFTPserver.Click
        frmTFTP.Show()
    End Sub

    Private Sub mnuSelectTftpd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSelectTftpd.Click
        Try
            If ofdOpenTftpdServer.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                Process.Start(ofdOpenTftpdServer.FileName)
            End If
        Catch myEX As Exception
            MsgBox(myEX.Message, MsgBoxStyle.Critical, "Tftpd Server")
        End Try
    End Sub
#End Region

#Region " MODBUS I/O "
    ''' <summary>
    ''' Read Inputs (FC2), Read Coils (FC1) and Write Output (FC5) in cmdReadMotion_Click's style:
    ''' the Tag's last two characters key the reply ("ri", "rc"). The code names no base address
    ''' for any drive model, so inputs, coils and outputs start at address 0.
    ''' </summary>
    Private Sub cmdIO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDiscInputs.Click, cmdReadCoils.Click, cmdWriteCoil.Click
        Dim lngTxID As Long = 1
        Dim bytOut As Byte = 0
        Try
            If IsNumeric(txtIOTransID.Text) Then lngTxID = txtIOTransID.Text
            strCaller = Microsoft.VisualBasic.Right(sender.tag, 2)
            Select Case strCaller
                Case "ri"
                    SetMBpacket(lngTxID, 0, 6, 1, 2, 0, 0, 0, 4)
                Case "rc"
                    SetMBpacket(lngTxID, 0, 6, 1, 1, 0, 0, 0, 4)
                Case "wc"
                    If radOut2.Checked Then bytOut = 1
                    If radOut3.Checked Then bytOut = 2
                    If radOut4.Checked Then bytOut = 3
                    SetMBpacket(lngTxID, 0, 6, 1, 5, 0, bytOut, If(radCact.Checked, &HFF, 0), 0)
            End Select
            cmdSend1_Click(sender, e)
        Catch myEX As Exception
            MsgBox(myEX.ToString)
        End Try
    End Sub

    Private Sub radModel_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radLEX17.CheckedChanged, radLEX23.CheckedChanged, radMDrvAll.CheckedChanged, radLEX17.KeyPress
        ' Only the classic drive has coils to read back.
        cmdReadCoils.Visible = radMDrvAll.Checked
        txtReadCoils.Visible = radMDrvAll.Checked
        chkC1.Visible = radMDrvAll.Checked
        chkC2.Visible = radMDrvAll.Checked
        chkC3.Visible = radMDrvAll.Checked
        chkC4.Visible = radMDrvAll.Checked
    End Sub
#End Region

#Region " E.I.P. "
    Private Sub SaveUsrDataTypMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveUsrDataTypMenuItem.Click
        CreatO2T_L5X_file()
        CreatT2O_L5X_file()
    End Sub

    Private Sub cboAOins_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboAOins100_0.SelectedIndexChanged, cboAOins100_1.SelectedIndexChanged,
            cboAOins100_2.SelectedIndexChanged, cboAOins100_3.SelectedIndexChanged, cboAOins100_4.SelectedIndexChanged, cboAOins100_5.SelectedIndexChanged,
            cboAOins100_6.SelectedIndexChanged, cboAOins100_7.SelectedIndexChanged, cboAOins112_0.SelectedIndexChanged, cboAOins112_1.SelectedIndexChanged,
            cboAOins112_2.SelectedIndexChanged, cboAOins112_3.SelectedIndexChanged, cboAOins112_4.SelectedIndexChanged, cboAOins112_5.SelectedIndexChanged,
            cboAOins112_6.SelectedIndexChanged, cboAOins112_7.SelectedIndexChanged, cboAOins112_8.SelectedIndexChanged, cboAOins112_9.SelectedIndexChanged,
            cboAOins112_10.SelectedIndexChanged, cboAOins112_11.SelectedIndexChanged, cboAOins112_12.SelectedIndexChanged, cboAOins112_13.SelectedIndexChanged,
            cboAOins112_14.SelectedIndexChanged
        VerifyASObjVals()
    End Sub

    Private Sub cmdGetAsyObj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGetAsyObj.Click
        fraIns100.ForeColor = Color.Blue : fraIns112.ForeColor = Color.Blue
        ' 0x3A where the PROFINET map's get has 0x3B: the reply tags are 83 3A and 83 3B.
        send_socket(New Byte() {131, 58, &H2F}, 1)
    End Sub

    ''' <summary>
    ''' Sends the combos in the layout of the Get reply: slot s (cboAOins100_s, then cboAOins112_s-8)
    ''' at bytes 3+4s and 4+4s. The reply leaves the other bytes unread; spaces hold their place.
    ''' </summary>
    Private Sub cmdSetAsyObj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSetAsyObj.Click
        Dim toSend() As Byte = System.Text.Encoding.ASCII.GetBytes(Space(85))
        Dim strVal As String
        toSend(0) = 131
        toSend(1) = 58
        For s As Integer = 0 To 20
            strVal = Controls.Find(If(s < 8, "cboAOins100_" & s, "cboAOins112_" & (s - 8)), True)(0).Text.PadRight(2)
            toSend(3 + 4 * s) = Asc(strVal.Chars(0))
            toSend(4 + 4 * s) = Asc(strVal.Chars(1))
        Next
        fraIns100.ForeColor = Color.Blue : fraIns112.ForeColor = Color.Blue
        send_socket(toSend, 1)
    End Sub

    Private Sub cmdGetIOtest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGetIOtest.Click
        ' The Read All record carries the flag; on this tab only the flag is decoded.
        fraIOtest.ForeColor = Color.Blue
        SendCfgRead(&H25)
    End Sub

    Private Sub cmdSetIOtest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSetIOtest.Click
        fraIOtest.ForeColor = Color.Blue
        cmdSetIOtest.Enabled = False
        ' The flag as the Read All record gives it: 1 for item 1, 0 for item 0. The command byte
        ' 0x86 is inferred, the tag that precedes the flag in that record.
        SendCfgWrite(&H86, CByte(If(cboIOtest.SelectedIndex = 1, 1, 0)))
    End Sub

    Private Sub chkEIPenb_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEIPenb.CheckedChanged
        ' cmdWriteMAC_Click sends these fields while the box is checked.
        txtSigName.Enabled = chkEIPenb.Checked
        txtSigCkSumH.Enabled = chkEIPenb.Checked
        txtSigCkSumL.Enabled = chkEIPenb.Checked
    End Sub
#End Region

#Region " PROFINET outputs "
    ''' <summary>
    ''' Sends the IO map in the layout of the Get reply: register n (label tag "l" &amp; n) at bytes
    ''' 2n-76 (inputs 39-72) or 2n+68 (outputs 1-38). The fixed outputs that the reply leaves
    ''' unread keep spaces.
    ''' </summary>
    Private Sub cmdPNIOset_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPNIOset.Click
        Dim toSend() As Byte = System.Text.Encoding.ASCII.GetBytes(Space(146))
        Dim strFixed As String = " lblO27 lblO29 lblO30 lblO31 lblO34 lblO35 lblO36 lblO37 "
        Dim n As Integer
        Dim strVal As String
        Try
            toSend(0) = 131
            toSend(1) = 59
            For Each cont As Control In tabIOouts.Controls.Cast(Of Control).Concat(tabIOins.Controls.Cast(Of Control))
                If TypeOf cont Is Label AndAlso InStr(Strings.Left(cont.Tag, 1), "l") > 0 AndAlso InStr(strFixed, " " & cont.Name & " ") = 0 Then
                    n = CInt(Strings.Mid(cont.Tag, 2))
                    strVal = cont.Text.PadRight(2)
                    toSend(If(n >= 39, 2 * n - 76, 2 * n + 68)) = Asc(strVal.Chars(0))
                    toSend(If(n >= 39, 2 * n - 75, 2 * n + 69)) = Asc(strVal.Chars(1))
                End If
            Next
            fraPNIOdata.ForeColor = Color.Blue
            send_socket(toSend, 1)
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub
#End Region

#Region " Port box and the Dev testing tab (-f) "
    Private Sub nupdnPort_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nupdnPort.ValueChanged
        txtPortNo.Text = nupdnPort.Value.ToString
    End Sub

    Private Sub cmdBaud96_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBaud96.Click, cmdBaud512.Click
        ' Setting 02 as cmdBaud19_Click writes it. "51" for 512k is inferred: the codes of the
        ' gateway's baud reply (11, 38, 48, 19, 96) have none for it.
        Dim strCode As String = If(sender Is cmdBaud96, "96", "51")
        send_socket(New Byte() {125, Asc("0"), Asc("2"), 58, Asc(strCode.Chars(0)), Asc(strCode.Chars(1)), 0}, 1)
    End Sub

    ''' <summary>
    ''' Sends the Manual tab's frame up to txtLoopCnt times while "run" is checked, pausing while
    ''' "NOT! Pause" is unchecked, as cmdTest_Click does; each reply's time shows in lblDebugTime.
    ''' </summary>
    Private Sub zzzDebugLoopPK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles zzzDebugLoopPK.Click
        For lngLoop As Integer = 1 To CInt(Val(txtLoopCnt.Text))
            If chkAbort.Checked = False Then Exit Sub
            cmdSend1_Click(sender, e)
            msDelay(1)
            Do Until chkRun.Checked = True
                msDelay(500)
                If chkAbort.Checked = False Then Exit Sub
            Loop
        Next
    End Sub

    ''' <summary>
    ''' While chkClark is checked: sends the Manual tab's frame, waits for ProcReceive to set
    ''' iDbgWait, and shows the time in txtClrk1 and the largest in txtClrk2; a new largest time
    ''' stops the loop when "Pause on MAX Val." is checked.
    ''' </summary>
    Private Sub zzzcmdClark_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles zzzcmdClark.Click
        Do While chkClark.Checked
            dblClrkStrtTime = Microsoft.VisualBasic.DateAndTime.Timer
            iDbgWait = 0
            cmdSend1_Click(sender, e)
            Do Until iDbgWait = 1 Or chkClark.Checked = False
                msDelay(1)
            Loop
            If iDbgWait = 1 Then
                txtClrk1.Text = (dblClrkEndTime - dblClrkStrtTime).ToString
                If Val(txtClrk1.Text) > Val(txtClrk2.Text) Then
                    txtClrk2.Text = txtClrk1.Text
                    If chkclrkPSonMax.Checked Then Exit Sub
                End If
            End If
        Loop
    End Sub

    ''' <summary>
    ''' Sends "PR C2" and a carriage return; with "loop" checked it repeats until the button is
    ''' clicked again (Tag "1" while it runs).
    ''' </summary>
    Private Sub zzzzBtnC2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles zzzzBtnC2.Click
        If zzzzBtnC2.Tag = "1" Then
            zzzzBtnC2.Tag = "0"
            Exit Sub
        End If
        zzzzBtnC2.Tag = "1"
        Do
            send_socket(System.Text.Encoding.ASCII.GetBytes("PR C2" & vbCr), 1)
            msDelay(500)
        Loop While chkTestC2.Checked And zzzzBtnC2.Tag = "1"
        zzzzBtnC2.Tag = "0"
    End Sub
#End Region

End Class
