Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading
Imports System.Windows.Forms
Imports System.IO.Ports

Public Class frmUpDnLoad

    ''' <summary>
    ''' Keeps both the serial reader loop in RdComm and the UI thread's wait loop running; RdComm
    ''' clears it when a read fails or times out, and Abort or Cancel clear it as well.
    ''' </summary>
    Private bContinue As Boolean
    ''' <summary>
    ''' Count of reply lines; RdComm advances it before each read and the TCP parse sets it to the
    ''' last index filled, so 0 means nothing came back.
    ''' </summary>
    Private iLineCt As Integer
    ''' <summary>
    ''' Reply lines, filled from index 1 upward; index 0 is never filled, and the output loops begin
    ''' at index 2.
    ''' </summary>
    Private strList() As String
    ''' <summary>
    ''' Set by Abort or Cancel; the read loops and the section-writing steps check it to stop the
    ''' transfer.
    ''' </summary>
    Private bAbort As Boolean
    Private strTerm As String
    ''' <summary>
    ''' True until Load has set the controls from the shared settings, so the change handlers that
    ''' this setup fires do not write the settings back.
    ''' </summary>
    Private bLoading As Boolean = True

    Private chrData() As Char
    ''' <summary>
    ''' Set by Timer1 when its interval ends, which closes a TCP receive loop.
    ''' </summary>
    Private bTimedOut As Boolean
    ''' <summary>
    ''' Terminal connection state saved before an upload disconnects the terminal, and handed back
    ''' to Connect_Comm at the end.
    ''' </summary>
    Private bCommConnected As Boolean

    ''' <summary>
    ''' Stops the timers that blank the Rx/Tx indicators and empties strFrom and strTo, so the next
    ''' Load falls back to showing the file name unless they are set again.
    ''' </summary>
    Private Sub frmUpDnLoad_Disposed(sender As Object, e As System.EventArgs) Handles Me.Disposed

        Timer4.Stop()
        Timer5.Stop()

        tsslRx.Text = ""
        tsslTx.Text = ""
        strFrom = ""
        strTo = ""

    End Sub

    ''' <summary>
    ''' Sets the caption, button text and option controls from the shared settings; the button text
    ''' set here is what the click handler branches on.
    ''' </summary>
    Private Sub frmUpload_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        If bUpLd Then
            Me.Text = "Upload"
            btnUpload.Text = "Upload"
            ckbProcess.Visible = True
        Else

            Me.Text = "Download"
            btnUpload.Text = "Download"
            ckbProcess.Visible = False
        End If


        ' An empty strFrom or strTo means the source or destination is the file named in
        ' strSrcDestFile.
        If strFrom.Length = 0 Then
            txtFrom.Text = "File: " & strSrcDestFile
        Else
            txtFrom.Text = strFrom
        End If

        If strTo.Length = 0 Then
            txtTo.Text = "File: " & strSrcDestFile
        Else
            txtTo.Text = strTo
        End If


        tsslMessage.Text = ""

        chkPrograms.Checked = bPrograms

        ' iUpDn_Vars holds the variable choice: 0 for none, 1 for all variables and 2 for
        ' writeable only; the radio buttons are shown only for Upload.
        If iUpDn_Vars = 0 Then
            chkVariables.Checked = False
        Else
            chkVariables.Checked = True

            If bUpLd = False Then
                rbtnAllVars.Visible = False
                rbtnWriteable.Visible = False
            Else
                rbtnAllVars.Visible = True
                rbtnWriteable.Visible = True
            End If


            If iUpDn_Vars = 1 Then
                rbtnAllVars.Checked = True
            Else
                rbtnWriteable.Checked = True
            End If

        End If

        ' A value of zero or less leaves the box holding its designer text.
        If iStrtAddr > 0 Then
            txtStrtAddr.Text = iStrtAddr.ToString
        End If



        ' From here on, the change handlers keep the shared settings in step with the controls.
        bLoading = False

    End Sub

    ''' <summary>
    ''' Keeps iUpDn_Vars in step with the checkbox; a download always asks for all variables (1),
    ''' while an upload takes the radio choice. Checking the box also copies the programs box into
    ''' bPrograms.
    ''' </summary>
    Private Sub chkVariables_CheckStateChanged(sender As Object, e As System.EventArgs) Handles chkVariables.CheckStateChanged

        If bLoading Then Exit Sub

        If chkVariables.Checked Then

            If bUpLd Then

                rbtnAllVars.Visible = True
                rbtnWriteable.Visible = True

                If rbtnAllVars.Checked Then
                    iUpDn_Vars = 1
                Else
                    iUpDn_Vars = 2
                End If
            Else
                iUpDn_Vars = 1
                rbtnAllVars.Visible = False
                rbtnWriteable.Visible = False

            End If

            bPrograms = chkPrograms.Checked

        Else
            rbtnAllVars.Visible = False
            rbtnWriteable.Visible = False

            iUpDn_Vars = 0

        End If

    End Sub

    ''' <summary>
    ''' If both boxes end up unchecked, bPrograms is forced to True, so an upload with nothing
    ''' chosen still fetches programs.
    ''' </summary>
    Private Sub chkPrograms_Click(sender As Object, e As System.EventArgs) Handles chkPrograms.Click

        bPrograms = chkPrograms.Checked

        If chkVariables.Checked = False And chkPrograms.Checked = False Then
            bPrograms = True
        End If

    End Sub

    Private Sub txtStrtAddr_GotFocus(sender As Object, e As System.EventArgs) Handles txtStrtAddr.GotFocus

        txtStrtAddr.SelectionStart = 0
        txtStrtAddr.SelectionLength = txtStrtAddr.TextLength

    End Sub

    ''' <summary>
    ''' Any key other than the digits 0 to 9 is discarded, so typed text holds only digits.
    ''' </summary>
    Private Sub txtStrtAddr_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtStrtAddr.KeyPress

        If e.KeyChar < "0" Or e.KeyChar > "9" Then
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Val reads the leading number, which is stored in iStrtAddr only when it falls between 1 and
    ''' 34999; for example '500' is kept, while '0' or '40000' leaves the previous value.
    ''' </summary>
    Private Sub txtStrtAddr_TextChanged(sender As Object, e As System.EventArgs) Handles txtStrtAddr.TextChanged
        Dim i As Integer

        i = Val(txtStrtAddr.Text)

        If i > 0 And Val(txtStrtAddr.Text) < 35000 Then iStrtAddr = i


    End Sub

    Private Sub txtDN_GotFocus(sender As Object, e As System.EventArgs) Handles txtDN.GotFocus

        txtDN.SelectionStart = 0
        txtDN.SelectionLength = txtDN.TextLength

    End Sub

    ''' <summary>
    ''' An alphanumeric key sets the box text to that one character; any other key is left to the
    ''' box to handle as usual.
    ''' </summary>
    Private Sub txtDN_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtDN.KeyPress

        If e.KeyChar >= "0" And e.KeyChar <= "9" Or e.KeyChar >= "A" And e.KeyChar <= "Z" Or e.KeyChar >= "a" And e.KeyChar <= "z" Then
            txtDN.Text = e.KeyChar
        End If

    End Sub


    ''' <summary>
    ''' The radio choice changes iUpDn_Vars only while Variables is checked: 1 for all and 2 for
    ''' writeable.
    ''' </summary>
    Private Sub rbtnAllVars_CheckedChanged(sender As Object, e As System.EventArgs) Handles rbtnAllVars.CheckedChanged

        If chkVariables.Checked Then
            If rbtnAllVars.Checked Then
                iUpDn_Vars = 1
            Else
                iUpDn_Vars = 2
            End If
        End If

    End Sub


    ''' <summary>
    ''' Runs on the worker thread that the serial upload paths start, reading reply lines from
    ''' spUpDn into strList until a ReadLine fails or bAbort is set; the 500 ms ReadTimeout is what
    ''' ends it once the device goes quiet. The array grows by one slot before each read, so the
    ''' failed last read leaves an empty slot at the end, where the writers stop.
    ''' </summary>
    Friend Sub RdComm()
        Do While bContinue And Not bAbort
            Try
                ' Controls belong to the UI thread.
                Me.BeginInvoke(Sub() tsslRx.Text = "•")

                iLineCt = iLineCt + 1
                ReDim Preserve strList(iLineCt)

                If bAbort Then Exit Do
                ' Any exception from ReadLine, a timeout included, ends reading here; the outer
                ' TimeoutException catch covers the rest of the loop body.
                Try
                    strList(iLineCt) = spUpDn.ReadLine()
                Catch
                    bContinue = False
                End Try

            Catch exTC As TimeoutException
                bContinue = False
            End Try
        Loop
    End Sub

    ''' <summary>
    ''' Runs the whole transfer, with the button text choosing the action. 'Upload' fetches
    ''' variables and/or programs from the device, and any other text except 'Abort' downloads.
    ''' 'Abort' only sets the stop flags for a transfer still running in an earlier call of this
    ''' handler, whose DoEvents loops are what let this second click run.
    ''' </summary>
    Private Sub btnUpload_Click(sender As Object, e As System.EventArgs) Handles btnUpload.Click
        Dim tClient As TcpClient
        Dim nwStream As NetworkStream

        Dim RdComport As Thread

        Dim bDoing_Lables As Boolean

        Dim i, iBegPrgLn, iLoop, iRack As Integer

        Dim strString As String
        Dim iFileNum As Integer
        Dim strBuff As String

        Dim strTemp As String
        Dim Label As FNDLBL
        Dim MyDvf() As MCode_VAR

        Dim strVariable As String
        Dim iPrgLineLoc As Integer
        Dim iPrgStrtLoc As Integer
        Dim iVrbStrtLoc As Integer
        Dim iVrbEndLoc As Integer

        Dim bVarOK As Boolean
        Dim bPrgOK As Boolean
        Dim strV_Exists As String
        Dim strP_Exists As String
        Dim strE_Exists As String
        Dim iVLoc As Integer
        Dim iPLoc As Integer
        Dim iELoc As Integer
        Dim strLines() As String
        Dim Reply As MsgBoxResult

        ' nByteData first carries the encoded request and is then reused as the growing receive
        ' buffer.
        Dim bufferB(0) As Byte
        bufferB(0) = 0
        Dim nByteData() As Byte = bufferB

        Dim bufferA(25600) As Byte
        Dim nBuffer() As Byte = bufferA


        ' These are the exact marker lines that divide sections in saved files; FindStr matches
        ' whole lines against them.
        strV_Exists = "'[VARIABLES]"
        strP_Exists = "'[PROGRAMS]"
        strE_Exists = "'[END]"
        bDoing_Lables = False

        iFileNum = 0

        ' Every runtime error in this handler falls through to the next statement, so a failed
        ' Read or file call does not stop the sequence, and the handler still reaches the closing
        ' steps and the Dispose at the end. A port that does not open or connect is reported and
        ' ends the upload as Abort does, the file named for it left as it was over serial.
        On Error Resume Next


        If btnUpload.Text = "Abort" Then
            bContinue = False
            bAbort = True
        Else
            If btnUpload.Text = "Upload" Then
                Me.Cursor = Cursors.WaitCursor
                btnUpload.Text = "Abort"
                bAbort = False

                ' The terminal's connection state is saved and the terminal is disconnected so
                ' that this form can use the link itself; the end of the upload restores that
                ' state.
                bCommConnected = ANSI_Win(iActiveCom).Connected
                CTLt(iActiveCom).Connect_Comm(False)

                ' Over TCP nothing is opened here; each section opens its own TcpClient further
                ' down.
                If ANSI_Win(iActiveCom).TCPIPEnabled Then
                Else
                    With CTLt(iActiveCom).vellenoComm()
                        ' The 500 ms ReadTimeout is what ends RdComm's read loop once the device
                        ' stops sending.
                        spUpDn.ReadTimeout = 500
                        spUpDn.WriteTimeout = 500

                        ' Val takes the leading number of the terminal's settings text as the baud
                        ' rate; for example, text starting with '9600' gives 9600.
                        spUpDn.BaudRate = Val(.Settings)
                        spUpDn.PortName = "Com" & .CommPort.ToString
                        spUpDn.DataBits = 8
                        spUpDn.Parity = Parity.None
                        spUpDn.Handshake = Handshake.None

                        ' The terminal's own port is closed first so that spUpDn can open the same
                        ' COM port.
                        .PortOpen = False
                        spUpDn.Open()
                        ' If the port did not open, bAbort is set, which skips the file open and
                        ' the reading and writing of sections below.
                        If Not spUpDn.IsOpen Then bAbort = True : MDMsgBox("Upload Aborted:" & vbCrLf & Err.Description, MsgBoxStyle.OkOnly, "Terminal Connection")
                    End With
                End If

                Call ShowSettings()

                ' With no strTo, the reply goes to strSrcDestFile, and from here on a non-zero
                ' iFileNum marks file output. Otherwise the reply goes into the active editor
                ' document, which is first offered for saving, then cleared and given the
                ' terminal's device.
                If strTo.Length = 0 Then
                    iFileNum = FreeFile()
                    If Not bAbort Then FileOpen(iFileNum, strSrcDestFile, OpenMode.Output)
                Else
                    ' terminal view
                    If CTLe(iActiveDoc).rtbEditor.Modified Then
                        QuerySaveEdit(iActiveDoc, Doc_Win(iActiveDoc).Name)
                    End If

                    CTLe(iActiveDoc).rtbEditor.Text = ""

                    Doc_Win(iActiveDoc).Device = ANSI_Win(iActiveCom).Device
                    CTLe(iActiveDoc).ShowDevice()
                End If

                ' Variables section: the device is sent 'pr al' and its reply is collected.
                If chkVariables.Checked Then
                    tsslMessage.Text = "Uploading Variables"
                    If ANSI_Win(iActiveCom).TCPIPEnabled Then
                        ' Port 503 is fixed; a socket is opened afresh for each section and closed
                        ' once its reply has been read.
                        tClient = New TcpClient
                        tClient.Connect(ANSI_Win(iActiveCom).IPAddress, 503)
                        ' A failed connect sets bAbort, which ends the receive loop before it
                        ' starts and skips the writing step.
                        If Not tClient.Connected Then bAbort = True : MDMsgBox("Upload Aborted:" & vbCrLf & Err.Description, MsgBoxStyle.OkOnly, "Terminal Connection")
                        tClient.ReceiveTimeout = 1000
                        nwStream = tClient.GetStream

                        tsslTx.Text = "•"                                       ' Notify Tx
                        strString = "pr al" & vbCr
                        ReDim nByteData(strString.Length)
                        ' Code page 0 is the system default ANSI encoding, which matches the Chr
                        ' used later to turn reply bytes back into text.
                        nByteData = Encoding.GetEncoding(0).GetBytes(strString)
                        nwStream.Write(nByteData, 0, nByteData.Length)

                        ' Timer1 fires after 2000 ms and sets bTimedOut, and its Tick runs during
                        ' DoEvents, so the loop below keeps reading whatever arrives for that
                        ' long.
                        bTimedOut = False
                        Timer1.Interval = 2000
                        Timer1.Start()

                        iLoop = 0
                        Do While bTimedOut = False And bAbort = False
                            tsslRx.Text = "•"
                            ' After each Read, the full buffer length is appended whatever count
                            ' Read returned, and a Read that times out after 1000 ms simply
                            ' resumes on error; the zero bytes in unfilled space are dropped by
                            ' the parse below.
                            ReDim nBuffer(tClient.ReceiveBufferSize)
                            nwStream.Read(nBuffer, 0, nBuffer.Length)
                            ReDim Preserve nByteData(iLoop + nBuffer.Length)
                            nBuffer.CopyTo(nByteData, iLoop)
                            iLoop += nBuffer.Length
                            Application.DoEvents()
                        Loop

                        nwStream.Close()
                        tClient.Close()

                        ' Splits the bytes into strList records starting at index 1: a CR (13)
                        ' ends a record and is kept on it, LF (10) and NUL (0) are dropped, and
                        ' every other byte becomes a character. For the bytes 'A','B',13,10,'C',x,
                        ' the result is strList(1)='AB'+CR, and because the loop stops before the
                        ' last byte, strList(2) is the unterminated 'C'.
                        i = 0
                        iRack = 1
                        strBuff = ""
                        ReDim Preserve strList(iRack)

                        If Not IsNothing(nByteData) Then

                            Do While i < nByteData.Length - 1
                                If nByteData(i) = 13 Then       ' Carriage return - end of record
                                    strList(iRack) = strBuff & vbCr
                                    strBuff = ""
                                    iRack = iRack + 1
                                    ReDim Preserve strList(iRack)
                                Else
                                    ' Non-alphanumeric characters (besides those above) not a factor in file load/send
                                    If nByteData(i) = 10 Then     ' scrap 10 - not displayed by terminal so we don't need it
                                    ElseIf nByteData(i) = 0 Then
                                    Else
                                        ' Stream the line
                                        strBuff = strBuff & Chr(nByteData(i))
                                    End If
                                End If
                                i = i + 1
                            Loop
                            If strBuff.Length Then
                                strList(iRack) = strBuff
                            End If

                            ' iLineCt becomes the last index used, so even a reply with no CR
                            ' leaves it at 1, which still passes the iLineCt > 0 check.
                            iLineCt = iRack

                        End If

                    Else
                        ' Serial path: RdComm is started on a worker thread before the request is
                        ' written, and this thread then pumps messages until RdComm, Abort or
                        ' Cancel clears bContinue.
                        RdComport = New Thread(AddressOf RdComm)

                        iLineCt = 0
                        ReDim strList(iLineCt)
                        bContinue = True
                        RdComport.Start()

                        tsslTx.Text = "•"
                        spUpDn.Write("pr al" & vbCr)

                        Do While bContinue And Not bAbort
                            Application.DoEvents()
                        Loop

                    End If

                    ' Writes the collected lines from index 2, stopping at the first empty slot.
                    ' With 'all variables', every line is kept. Otherwise a line is kept only if
                    ' its text before the first space names a table-4 label from wFindLabel whose
                    ' DVFs entry has none of IVF 'i', RDWR 'r' or PI 'i'; a line with no space, or
                    ' one that starts with a space, is dropped.
                    If Not bAbort Then
                        If iLineCt > 0 Then
                            ' File output goes through Print with an LF ending; editor output goes
                            ' through MakeLoad_Cmd, or straight into the editor selection when
                            ' ckbProcess is checked.
                            If iFileNum > 0 Then
                                If chkVariables.Checked Then
                                    PrintLine(iFileNum, "'[VARIABLES]")
                                End If
                                For i = 2 To strList.Length - 1
                                    If Not IsNothing(strList(i)) Then
                                        If rbtnAllVars.Checked Then
                                            Print(iFileNum, strList(i) & vbLf)
                                        Else

                                            If InStr(strList(i), " ") > 1 Then
                                                strVariable = Mid(strList(i), 1, InStr(strList(i), " ") - 1)
                                                Label = wFindLabel(strVariable, False, DummyUV, Doc_Win(iActiveDoc).Device)
                                                If Label.Table = 4 Then
                                                    MyDvf = CTLe(iActiveDoc).DVFs
                                                    If MyDvf(Label.TblLoc).IVF <> "i" And _
                                                        MyDvf(Label.TblLoc).RDWR <> "r" And _
                                                        MyDvf(Label.TblLoc).PI <> "i" Then

                                                        Print(iFileNum, strList(i) & vbLf)
                                                    End If
                                                End If
                                            End If

                                        End If

                                    Else
                                        Exit For
                                    End If

                                Next
                                ' A blank line closes the variables section in the file.
                                PrintLine(iFileNum)
                            Else
                                If chkVariables.Checked Then
                                    Call MakeLoad_Cmd("'[VARIABLES]", "", True, False)
                                End If
                                For i = 2 To strList.Length - 1
                                    If Not IsNothing(strList(i)) Then
                                        If rbtnAllVars.Checked Then
                                            If ckbProcess.Checked = False Then
                                                Call MakeLoad_Cmd(strList(i), "", False, False)
                                            Else
                                                CTLe(iActiveDoc).rtbEditor.SelectedText = strList(i)
                                            End If
                                        Else
                                            If InStr(strList(i), " ") > 1 Then
                                                strVariable = Mid(strList(i), 1, InStr(strList(i), " ") - 1)
                                                Label = wFindLabel(strVariable, False, DummyUV, Doc_Win(iActiveDoc).Device)
                                                If Label.Table = 4 Then
                                                    MyDvf = CTLe(iActiveDoc).DVFs
                                                    If MyDvf(Label.TblLoc).IVF <> "i" And _
                                                        MyDvf(Label.TblLoc).RDWR <> "r" And _
                                                        MyDvf(Label.TblLoc).PI <> "i" Then
                                                        If ckbProcess.Checked = False Then
                                                            Call MakeLoad_Cmd(strList(i), "", False, False)
                                                        Else
                                                            CTLe(iActiveDoc).rtbEditor.SelectedText = strList(i)
                                                        End If

                                                    End If
                                                End If
                                            End If
                                        End If
                                    Else
                                        Exit For
                                    End If
                                Next
                                Call MakeLoad_Cmd("", "", True, False)
                            End If
                        End If
                    End If
                End If

                tsslMessage.Text = ""

                ' Programs are fetched when bPrograms is set or when neither box is checked, so an
                ' upload with nothing checked still fetches the program listing.
                If bPrograms Or (chkVariables.Checked = False And chkPrograms.Checked = False) Then
                    If bAbort = False Then
                        tsslMessage.Text = "Uploading Program"
                        If ANSI_Win(iActiveCom).TCPIPEnabled Then
                            tClient = New TcpClient
                            tClient.Connect(ANSI_Win(iActiveCom).IPAddress, 503)
                            If Not tClient.Connected Then bAbort = True : MDMsgBox("Upload Aborted:" & vbCrLf & Err.Description, MsgBoxStyle.OkOnly, "Terminal Connection")
                            tClient.ReceiveTimeout = 1000
                            nwStream = tClient.GetStream

                            tsslTx.Text = "•"
                            ' Like the serial request below, it lists from the start address.
                            strString = "l " & txtStrtAddr.Text & vbCr
                            ReDim nByteData(strString.Length)
                            nByteData = Encoding.GetEncoding(0).GetBytes(strString)
                            nwStream.Write(nByteData, 0, nByteData.Length)

                            bTimedOut = False
                            Timer1.Interval = 2000
                            Timer1.Start()

                            iLoop = 0

                            Do While bTimedOut = False And bAbort = False
                                tsslRx.Text = "•"
                                ReDim nBuffer(tClient.ReceiveBufferSize)
                                nwStream.Read(nBuffer, 0, nBuffer.Length)
                                ReDim Preserve nByteData(iLoop + nBuffer.Length)
                                nBuffer.CopyTo(nByteData, iLoop)
                                iLoop += nBuffer.Length
                                Application.DoEvents()
                            Loop

                            nwStream.Close()
                            tClient.Close()

                            i = 0
                            iRack = 1
                            strBuff = ""


                            ' Unlike the variables pass, this drops strList's contents rather than
                            ' preserving them, so the variable lines do not carry into the program
                            ' output.
                            ReDim strList(iRack)
                            If Not IsNothing(nByteData) Then

                                Do While i < nByteData.Length - 1
                                    If nByteData(i) = 13 Then       ' Carriage return - end of record
                                        strList(iRack) = strBuff & vbCr
                                        strBuff = ""
                                        iRack = iRack + 1
                                        ReDim Preserve strList(iRack)
                                    Else
                                        ' Non-alphanumeric characters (besides those above) not a factor in file load/send
                                        If nByteData(i) = 10 Then     ' scrap 10 - not displayed by terminal so we don't need it
                                        ElseIf nByteData(i) = 0 Then
                                        Else
                                            ' Stream the line
                                            strBuff = strBuff & Chr(nByteData(i))
                                        End If
                                    End If
                                    i = i + 1
                                Loop
                                If strBuff.Length Then
                                    strList(iRack) = strBuff
                                End If

                                iLineCt = iRack

                            End If
                        Else

                            RdComport = New Thread(AddressOf RdComm)

                            iLineCt = 0
                            ReDim strList(iLineCt)
                            bContinue = True
                            RdComport.Start()

                            Application.DoEvents()
                            tsslTx.Text = "•"
                            spUpDn.Write("l " & txtStrtAddr.Text & vbCr)

                            Do While bContinue And Not bAbort
                                Application.DoEvents()
                            Loop
                        End If

                        If Not bAbort Then
                            If iLineCt > 0 Then
                                ' The '[PROGRAMS] marker is written only when the box is checked;
                                ' a listing fetched because nothing was checked goes out without
                                ' it.
                                If chkPrograms.Checked Then
                                    If iFileNum > 0 Then
                                        PrintLine(iFileNum, "'[PROGRAMS]")
                                    Else
                                        Call MakeLoad_Cmd("'[PROGRAMS]", "", True, False)
                                    End If
                                End If

                                ' Things we need for the programs label
                                If strList.Length > 4 Then
                                    ' This step runs only when strList reaches index 4 or beyond.
                                    ' The first line from index 2 that starts with a digit after
                                    ' trimming gives iBegPrgLn, the number before its first space;
                                    ' for example, '  120 GOSUB 5' gives 120.
                                    For i = 2 To strList.Length - 1
                                        strTemp = strList(i).TrimStart
                                        Select Case Mid(strTemp, 1, 1)
                                            Case "0" To "9"     ' Get beginning prog line
                                                iBegPrgLn = Val(Mid(strTemp, 1, InStr(strTemp, " ") - 1))
                                                Exit For
                                        End Select
                                    Next


                                    ' Writes 'PG' plus that starting number ahead of the first
                                    ' line, then each line with its leading number cut off at the
                                    ' first space, so '120 GOSUB 5' becomes ' GOSUB 5'. Lines
                                    ' reading just '>' are skipped, and a closing 'PG' line and a
                                    ' blank line end the section.
                                    For i = 2 To strList.Length - 1
                                        If Not IsNothing(strList(i)) Then
                                            If i = 2 Then
                                                strTemp = "PG " & iBegPrgLn.ToString
                                                If iFileNum > 0 Then
                                                    PrintLine(iFileNum, strTemp)
                                                Else
                                                    If ckbProcess.Checked = False Then
                                                        Call MakeLoad_Cmd(strTemp, "", True, False)
                                                    Else
                                                        CTLe(iActiveDoc).rtbEditor.SelectedText = strTemp & vbLf
                                                    End If

                                                End If

                                            End If

                                            strTemp = strList(i).TrimStart
                                            Select Case Mid(strTemp, 1, 1)
                                                Case "0" To "9"     ' get to prog line
                                                    strTemp = Mid(strTemp, InStr(strTemp, " "))
                                                Case Else
                                                    strTemp = strTemp
                                            End Select

                                            If strTemp <> ">" Then
                                                If iFileNum > 0 Then
                                                    Print(iFileNum, strTemp & vbLf)
                                                Else
                                                    If ckbProcess.Checked = False Then
                                                        Call MakeLoad_Cmd(strTemp, "", False, False)
                                                    Else
                                                        CTLe(iActiveDoc).rtbEditor.SelectedText = strTemp & vbLf
                                                    End If
                                                End If
                                            End If
                                        End If

                                    Next
                                    If iFileNum > 0 Then
                                        PrintLine(iFileNum, "PG")
                                        PrintLine(iFileNum)
                                    Else
                                        If ckbProcess.Checked = False Then
                                            Call MakeLoad_Cmd("PG", "", False, False)
                                        Else
                                            CTLe(iActiveDoc).rtbEditor.SelectedText = "PG" & vbLf
                                        End If

                                        ' The editor gets its blank line directly, even when the
                                        ' other output goes through MakeLoad_Cmd.
                                        CTLe(iActiveDoc).rtbEditor.SelectedText = vbLf

                                    End If
                                End If
                            End If
                        End If
                    End If
                End If

                ' This step runs whether or not the transfer was aborted, and the file is closed
                ' here.
                If iFileNum > 0 Then
                    PrintLine(iFileNum, "'[END]")
                    FileClose(iFileNum)
                Else
                    If ckbProcess.Checked = False Then
                        Call MakeLoad_Cmd("'[END]", "", False, False)
                    Else
                        CTLe(iActiveDoc).rtbEditor.SelectedText = "'[END]" & vbLf
                    End If
                End If

                tsslMessage.Text = "Done"

                ' Each TCP socket was already closed after its read; on serial, spUpDn is closed
                ' and disposed so that the terminal can reopen the port.
                If ANSI_Win(iActiveCom).TCPIPEnabled Then
                    If IsNothing(Winsock2) = False Then
                        Winsock2.Close()
                    End If
                Else
                    spUpDn.Close()
                    spUpDn.Dispose()
                End If

                ' Puts the terminal back into the connection state saved at the start.
                CTLt(iActiveCom).Connect_Comm(bCommConnected)

            Else
                ' Download needs the terminal to be connected, because the lines go out through
                ' its Send_To_Comm.
                If ANSI_Win(iActiveCom).Connected Then
                    iLoop = 0
                    ' Lines come from strSrcDestFile when strFrom is empty, and otherwise from the
                    ' active editor.
                    If strFrom.Length = 0 Then
                        iFileNum = FreeFile()
                        FileOpen(iFileNum, strSrcDestFile, OpenMode.Input)
                        While Not EOF(iFileNum)
                            ReDim Preserve strLines(iLoop)
                            strLines(iLoop) = LineInput(iFileNum)
                            iLoop += 1
                        End While
                        FileClose(iFileNum)
                    Else
                        strLines = CTLe(iActiveDoc).rtbEditor.Lines
                    End If

                    ' Section selection: each flag starts as True. A flag ends False when its box
                    ' is checked and its marker was found, or when its marker is missing and the
                    ' user cancels. Only the first of those cases sends anything, and if both
                    ' flags stay True, the whole text is sent instead.
                    If chkVariables.Checked Or chkPrograms.Checked Then

                        bVarOK = True
                        bPrgOK = True

                        iVLoc = FindStr(strLines, strV_Exists)
                        iPLoc = FindStr(strLines, strP_Exists)
                        iELoc = FindStr(strLines, strE_Exists)
                        ' Without an '[END] line the sections run to the last line.
                        If iELoc < 0 Then iELoc = strLines.Count

                        If chkVariables.Checked = True Then
                            If iVLoc < 0 Then
                                Reply = MDMsgBox("Did not find requested Data Type:" & vbCrLf _
                                   & "('[VARIABLES])" & vbCrLf _
                                   & "Continue with Download?", _
                                    MsgBoxStyle.Exclamation Or MsgBoxStyle.OkCancel, "Downloading")

                                If Reply = MsgBoxResult.Ok Then
                                    bVarOK = True
                                Else
                                    bVarOK = False
                                End If
                            Else
                                bVarOK = False
                            End If
                        End If

                        If chkPrograms.Checked = True Then
                            If iPLoc < 0 Then
                                Reply = MDMsgBox("Did not find requested Data Type:" & vbCrLf _
                                    & "('[PROGRAMS])" & vbCrLf _
                                    & "Continue with Download?", _
                                    MsgBoxStyle.Exclamation Or MsgBoxStyle.OkCancel, "Downloading")
                                If Reply = MsgBoxResult.Ok Then
                                    bPrgOK = True
                                Else
                                    bPrgOK = False
                                End If
                            Else
                                bPrgOK = False
                            End If
                        End If

                        If bVarOK = False Or bPrgOK = False Then

                            If bVarOK = False Then
                                If iVLoc >= 0 Then
                                    tsslMessage.Text = "Downloading Variables"
                                    ' Send Variable data
                                    iVrbStrtLoc = iVLoc
                                    If iPLoc >= iVLoc Then
                                        If iPLoc <= iELoc Then
                                            iVrbEndLoc = iPLoc
                                        Else
                                            iVrbEndLoc = iELoc
                                        End If
                                    Else
                                        iVrbEndLoc = iELoc
                                    End If
                                    ' Variable lines are sent with False as the second argument
                                    ' and with no DoEvents between them; program lines below are
                                    ' sent with True, with DoEvents after each one.
                                    For i = iVrbStrtLoc + 1 To iVrbEndLoc - 1
                                        ' See if there are any variables to send
                                        CTLt(iActiveCom).Send_To_Comm(strLines(i) & vbCr, False)
                                    Next
                                End If
                            End If

                            If bPrgOK = False Then
                                If iPLoc >= 0 Then
                                    tsslMessage.Text = "Downloading Program"
                                    ' Send Program data
                                    iPrgStrtLoc = iPLoc
                                    If iPLoc >= 0 Then
                                        If iPLoc <= iVLoc Then
                                            iPrgLineLoc = iVLoc
                                        Else
                                            If iPLoc <= iELoc Then
                                                iPrgLineLoc = iELoc
                                            Else
                                                iPrgLineLoc = strLines.Count
                                            End If
                                        End If
                                    End If
                                    For i = iPrgStrtLoc + 1 To iPrgLineLoc - 1
                                        CTLt(iActiveCom).Send_To_Comm(strLines(i) & vbCr, True)
                                        Application.DoEvents()
                                    Next
                                End If
                            End If

                        Else        ' If both noed updating, then do it all

                            ' iPrgStrtLoc is not assigned on this path, so it holds VB's default
                            ' of 0 and every line from the first is sent, markers included.
                            iPrgLineLoc = strLines.Count
                            For i = iPrgStrtLoc To iPrgLineLoc - 1
                                CTLt(iActiveCom).Send_To_Comm(strLines(i) & vbCr, True)
                                Application.DoEvents()
                            Next
                        End If

                    Else
                        ' Send it all
                        tsslMessage.Text = "Downloading All"
                        ' As in the branch above, iPrgStrtLoc is still 0 here, so the whole text
                        ' goes out.
                        iPrgLineLoc = strLines.Count
                        For i = iPrgStrtLoc To iPrgLineLoc - 1
                            CTLt(iActiveCom).Send_To_Comm(strLines(i) & vbCr, True)
                            Application.DoEvents()
                        Next
                    End If

                Else
                    MDMsgBox("Download Aborted:" & vbCrLf _
                                   & "Open Terminal Connection.", _
                    MsgBoxStyle.OkOnly, "Terminal Connection")

                End If
            End If
        End If
        ' Every branch, the Abort click included, ends by disposing the form, which runs the
        ' Disposed handler.
        Me.Cursor = Cursors.Default
        Me.Dispose()
        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Returns the index of the first line equal to strLkFor, or -1 when no line matches; the array
    ''' is only read.
    ''' </summary>
    Private Function FindStr(ByRef Lines() As String, ByVal strLkFor As String) As Integer
        Dim i As Integer

        FindStr = -1
        For i = 0 To Lines.Count - 1
            If Lines(i) = strLkFor Then
                FindStr = i
                Exit For
            End If
        Next

    End Function

    ''' <summary>
    ''' Stops any running transfer through the shared flags and closes the serial port. If the
    ''' terminal's port was left closed, it is reopened when the terminal counts as connected, and
    ''' then the form is disposed.
    ''' </summary>
    Private Sub btnCancel_Click(sender As Object, e As System.EventArgs) Handles btnCancel.Click

        Me.Cursor = Cursors.Default
        bAbort = True
        bContinue = False

        Application.DoEvents()
        spUpDn.Close()
        spUpDn.Dispose()
        Application.DoEvents()

        If iActiveCom > 0 Then
            With CTLt(iActiveCom).vellenoComm
                If .PortOpen = False Then .PortOpen = ANSI_Win(iActiveCom).Connected
            End With
        End If


        Me.Dispose()

    End Sub


    Private Sub DataToLines()
        Dim i As Long

        For i = 0 To chrData.Length - 1

        Next

    End Sub
    ''' <summary>
    ''' Ends a TCP receive loop; the timer is one-shot, so it stops itself before flagging the
    ''' timeout.
    ''' </summary>
    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick

        Timer1.Stop()
        bTimedOut = True


    End Sub

    ''' <summary>
    ''' Timers 4 and 5 blank the Rx and Tx indicators that the transfer sets to a dot.
    ''' </summary>
    Private Sub Timer4_Tick(sender As System.Object, e As System.EventArgs) Handles Timer4.Tick
        tsslRx.Text = ""
    End Sub

    Private Sub Timer5_Tick(sender As System.Object, e As System.EventArgs) Handles Timer5.Tick
        tsslTx.Text = ""
    End Sub

    ''' <summary>
    ''' Shows in the status strip the IP address for TCP, or for serial the port and the baud rate
    ''' taken as the leading number of the settings text.
    ''' </summary>
    Private Sub ShowSettings()

        If ANSI_Win(iActiveCom).TCPIPEnabled Then
            tsslPortSettings.Text = ANSI_Win(iActiveCom).IPAddress
        Else
            tsslPortSettings.Text = ANSI_Win(iActiveCom).Port.ToString & " : " & Val(ANSI_Win(iActiveCom).Settings).ToString
        End If

    End Sub
End Class
