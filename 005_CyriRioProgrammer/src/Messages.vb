''' <summary>
''' Holds the program's fixed text: message-box prompts and titles, plus query strings sent over a
''' serial or Telnet link. Some prompts are fragments that go before or after a file name or other
''' text to build a full sentence. The query constants come in numbered sets. Form 1 ends with a
''' carriage return (Chr(13)). Form 2 starts with "*" and ends with a line feed (Chr(10)). Forms 3
''' and 4 of the CyriRio, AccuStep, EMDrive and EAccuStep sets add one extra character just before
''' that terminator.
''' </summary>
Friend Module Messages
    '***************************************************************************
    'DLL Project:  LaunchTerminal
    Friend Const MSGBOX_Msg_1 As String = "Selected Port is Already in Use"
    ''' <summary>
    ''' Ends with a space, so text joined directly after it is separated from "to" by one space.
    ''' </summary>
    Friend Const MSGBOX_Msg_2 As String = "Save Changes to "
    Friend Const MSGBOX_Msg_3 As String = "Save Changes"
    Friend Const MSGBOX_Msg_4 As String = "Save Terminal Contents to a File?"
    Friend Const MSGBOX_Msg_5 As String = "Save Comm Screen"
    Friend Const MSGBOX_Msg_6 As String = "Save changes to File?"
    Friend Const MSGBOX_Msg_7 As String = "COMM Port is not Connected!"
    Friend Const MSGBOX_Msg_8 As String = "Comm Connection"
    Friend Const MSGBOX_Msg_9 As String = "Include Scroll Back Lines?"
    ''' <summary>
    ''' Msg_10 and Msg_11 wrap a file name. For example, Msg_10 &amp; "a.txt" &amp; Msg_11 gives
    ''' "The specified file, a.txt, does not exist."
    ''' </summary>
    Friend Const MSGBOX_Msg_10 As String = "The specified file, "
    Friend Const MSGBOX_Msg_11 As String = ", does not exist."
    Friend Const MSGBOX_Msg_12 As String = "File doesn't exist"
    ''' <summary>
    ''' Unlike Msg_10, this has no space after the comma. Msg_14 starts with a space instead, so
    ''' text placed between the two touches the comma.
    ''' </summary>
    Friend Const MSGBOX_Msg_13 As String = "The specified file,"
    ''' <summary>
    ''' The vbCrLf breaks the prompt into two lines when shown.
    ''' </summary>
    Friend Const MSGBOX_Msg_14 As String = " already exists." & vbCrLf & "OK to overwrite?.."
    Friend Const MSGBOX_Msg_15 As String = "File exists"
    ''' <summary>
    ''' Each doubled quote inside the VB literal produces one quote character, so the shown text
    ''' reads "Upload" and "Upgrade!" in quotes.
    ''' </summary>
    Friend Const MSGBOX_Msg_16 As String = "When Upgrade cancels, use ""Upload""" & vbCrLf & " to save needed contents of uLynx." & vbCrLf & "Then rerun ""Upgrade!"""
    'MainWindow

    Friend Const MSGBOX_Msg_17 As String = "The Edit Window is not available." & vbCrLf & "Open the Edit Window, then try again."
    Friend Const MSGBOX_Msg_18 As String = "The Comm Window is not available." & vbCrLf & "Open the Comm Window and Connect, then try again."
    Friend Const MSGBOX_Msg_19 As String = "The Edit Window does not have any data to Download"
    Friend Const MSGBOX_Msg_20 As String = "Did not find requested Data Type," & vbCrLf & "Continue with Download?"
    Friend Const MSGBOX_Msg_21 As String = "Download to Device"
    Friend Const MSGBOX_Msg_22 As String = "COMM Port is already Open!"
    ''' <summary>
    ''' Same wording as Msg_23 except for the name before "Default Settings".
    ''' </summary>
    Friend Const MSGBOX_Msg_23 As String = "BAUD Rate has changed to 9600 to match uLynx Default Settings."
    Friend Const MSGBOX_Msg_24 As String = "Download not available for HMI"
    Friend Const MSGBOX_Msg_25 As String = "Upload/Download"
    Friend Const MSGBOX_Msg_26 As String = "SPI Communications"
    Friend Const MSGBOX_Msg_27 As String = "Output Incomplete."
    Friend Const MSGBOX_Msg_28 As String = "Invalid Comm Port"
    Friend Const MSGBOX_Msg_29 As String = "BAUD Rate has changed to 9600 to match CyriRio Default Settings."
    Friend Const MSGBOX_Msg_30 As String = "There are NO Edit Windows." & vbCrLf & "Open an Edit Window, then try again."
    ''' <summary>
    ''' Starts with a comma, so it is meant to follow a file name, as Msg_11 does.
    ''' </summary>
    Friend Const MSGBOX_Msg_31 As String = ", is not a valid DownLoad File." & vbCrLf & "Click Transfer/Download and enter valid filename."
    Friend Const MSGBOX_Msg_32 As String = "File is not valid"
    Friend Const MSGBOX_Msg_33 As String = ""

    'Define Autobaud Strings for Telnet and Serial
    'Note that strings are different depending on whether Baud Detect method
    'used is by "Report Error" or by "No Echo".

    Friend Const CyriRio1 As String = "pr bd,"" "",em,"" "",by,"" "",vr" & Chr(13)
    ''' <summary>
    ''' Same query as CyriRio1, but built with Chr(34) instead of doubled quotes, prefixed with "*",
    ''' and ended with a line feed instead of a carriage return.
    ''' </summary>
    Friend Const CyriRio2 As String = "*pr bd," & Chr(34) & " " & Chr(34) & ",em," & Chr(34) & " " & Chr(34) & ",by," & Chr(34) & " " & Chr(34) & ",vr" & Chr(10)
    ''' <summary>
    ''' Identical to CyriRio1 except for ChrW(239) before the carriage return. CyriRio4 likewise
    ''' adds ChrW(197) before its line feed.
    ''' </summary>
    Friend Const CyriRio3 As String = "pr bd,"" "",em,"" "",by,"" "",vr" & ChrW(239) & Chr(13)
    Friend Const CyriRio4 As String = "*pr bd," & Chr(34) & " " & Chr(34) & ",em," & Chr(34) & " " & Chr(34) & ",by," & Chr(34) & " " & Chr(34) & ",vr" & ChrW(197) & Chr(10)
    ''' <summary>
    ''' The AccuStep queries ask only for bd, em and vr, with no quoted spaces between them. Forms 3
    ''' and 4 add ChrW(239) and ChrW(252).
    ''' </summary>
    Friend Const AccuStep1 As String = "pr bd,em,vr" & Chr(13)
    Friend Const AccuStep2 As String = "*pr bd,em,vr" & Chr(10)
    Friend Const AccuStep3 As String = "pr bd,em,vr" & ChrW(239) & Chr(13)
    Friend Const AccuStep4 As String = "*pr bd,em,vr" & ChrW(252) & Chr(10)
    ''' <summary>
    ''' The uLynx form spells the items as full words and passes 1 after baud and echo.
    ''' </summary>
    Friend Const uLynx1 As String = "print baud 1,"" "",echo 1,"" "",bsy,"" "",ver" & Chr(13)
    Friend Const uLynx2 As String = "*print baud 1," & Chr(34) & " " & Chr(34) & ",echo 1," & Chr(34) & " " & Chr(34) & ",bsy," & Chr(34) & " " & Chr(34) & ",ver" & Chr(10)
    ''' <summary>
    ''' uLynx3 and uLynx4 are character-for-character the same as uLynx1. Other1 to Other4 likewise
    ''' repeat the uLynx1 and uLynx2 text.
    ''' </summary>
    Friend Const uLynx3 As String = "print baud 1,"" "",echo 1,"" "",bsy,"" "",ver" & Chr(13)
    Friend Const uLynx4 As String = "print baud 1,"" "",echo 1,"" "",bsy,"" "",ver" & Chr(13)
    Friend Const Other1 As String = "print baud 1,"" "",echo 1,"" "",bsy,"" "",ver" & Chr(13)
    Friend Const Other2 As String = "*print baud 1," & Chr(34) & " " & Chr(34) & ",echo 1," & Chr(34) & " " & Chr(34) & ",bsy," & Chr(34) & " " & Chr(34) & ",ver" & Chr(10)
    Friend Const Other3 As String = "print baud 1,"" "",echo 1,"" "",bsy,"" "",ver" & Chr(13)
    Friend Const Other4 As String = "print baud 1,"" "",echo 1,"" "",bsy,"" "",ver" & Chr(13)
    ''' <summary>
    ''' The CyriRio echo queries begin with a carriage return; the AccuStep ones below do not.
    ''' </summary>
    Friend Const EMDrive1 As String = Chr(13) & "pr em,"" "",by,"" "",vr" & Chr(13)
    ''' <summary>
    ''' Keeps the leading carriage return, then uses the "*" and line-feed form of CyriRio2, minus
    ''' the bd item.
    ''' </summary>
    Friend Const EMDrive2 As String = Chr(13) & "*pr em," & Chr(34) & " " & Chr(34) & ",by," & Chr(34) & " " & Chr(34) & ",vr" & Chr(10)
    Friend Const EMDrive3 As String = Chr(13) & "pr em,"" "",by,"" "",vr" & ChrW(239) & Chr(13)
    Friend Const EMDrive4 As String = Chr(13) & "*pr em," & Chr(34) & " " & Chr(34) & ",by," & Chr(34) & " " & Chr(34) & ",vr" & ChrW(197) & Chr(10)
    ''' <summary>
    ''' Matches the AccuStep set with bd removed, keeping the same trailing ChrW(239) and ChrW(252)
    ''' in forms 3 and 4.
    ''' </summary>
    Friend Const EAccuStep1 As String = "pr em,vr" & Chr(13)
    Friend Const EAccuStep2 As String = "*pr em,vr" & Chr(10)
    Friend Const EAccuStep3 As String = "pr em,vr" & ChrW(239) & Chr(13)
    Friend Const EAccuStep4 As String = "*pr em,vr" & ChrW(252) & Chr(10)

End Module
