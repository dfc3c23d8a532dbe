Imports System.Drawing.Font
Imports RTBExVB


''' <summary>
''' Reads and writes the program's INI settings through the private-profile API. Sections: version,
''' Setup, the Documents and Programs editor styles, one Pgm_n per program window, one Comm_n per
''' terminal, and LastOpened.
''' </summary>
Module INI_Routines

    Private strINI_Data As String = ""
    Private strINI_Line As String = ""

    ''' <summary>
    ''' Loads all settings from strINI_FileName. Missing keys fall back to the default given at each
    ''' read.
    ''' </summary>
    Friend Sub GetSetupInfo()
        Dim a As Integer, b As Integer, c As Integer
        Dim ffd As String
        Dim FuncKeyName As String

        ' Any failing read or conversion skips to the next line and leaves that setting at its
        ' earlier value, so this routine never raises.
        On Error Resume Next

        ' The Get helpers read from strIniFileName, so it must name the file before the first
        ' read.
        strIniFileName = strINI_FileName

        strSecName = "CYRIRIO PROGRAMMER VERSION"
        ffd = GetIniString(strSecName, "Ver", "")

        '   A.  GET SETUP INFORMATION

        strSecName = "Setup"

        With frmCyriRioProgrammer
            .WindowState = GetIniInt(strSecName, "State", FormWindowState.Normal)
        End With

        lCyriRioPgmmr_Left = GetIniLng(strSecName, "Left", -1)                '   CYRIRIO PROGRAMMER WINDOW LEFT
        lCyriRioPgmmr_Top = GetIniLng(strSecName, "Top", -1)                   '   CYRIRIO PROGRAMMER WINDOW TOP
        lCyriRioPgmmr_Width = GetIniLng(strSecName, "Width", 12045)           '   CYRIRIO PROGRAMMER WINDOW WIDTH
        lCyriRioPgmmr_Height = GetIniLng(strSecName, "Height", 7785)         '   CYRIRIO PROGRAMMER WINDOW HEIGHT
        iCyriRioPgmmr_Full_Name = GetIniInt(strSecName, "FullName", 0)           '   CYRIRIO PROGRAMMER USE DOC FULL PATH 
        iCyriRioPgmmr_Use_FileName = GetIniInt(strSecName, "UseFileName", -1) '   CYRIRIO PROGRAMMER USE FILENAME AS DOC. TITLE
        iCyriRioPgmmr_Rem_FileHistory = GetIniInt(strSecName, "RemFileHistory", -1)
        iCyriRioPgmmr_Max_FileHistory = GetIniInt(strSecName, "MaxFileHistoryCt", 5)
        iCyriRioPgmmr_ShowAS = GetIniInt(strSecName, "ShowAS", 0)
        iFile_History_Ct = GetIniInt(strSecName, "FileHistoryCt", 0)
        iDoc_Ct = GetIniInt(strSecName, "DocCt", 1)
        iComm_Ct = GetIniInt(strSecName, "CommCt", 1)
        bShowBaudChange = GetIniBol(strSecName, "ShowBaudChange", True)

        '   B.  GET DOCUMENT INFORMATION

        strSecName = "Documents"

        ' Edit_Win(1) holds the [Documents] style, and Edit_Win(2) holds the [Programs] style with
        ' its syntax colours.
        With Edit_Win(1)
            .Font.Font = GetIniString(strSecName, "Font", "Courier New")    '   EDITOR FONT
            .Font.Size = GetIniString(strSecName, "Size", "8")
            .TabSize = GetIniInt(strSecName, "Tab", 2)                              '   EDITOR TAB SIZE
            .TabEn = GetIniBol(strSecName, "TabEn", True)                           '   EDITOR TAB ENABLE
            .AIndnt = GetIniBol(strSecName, "AIndent", True)                        '   EDITOR AUTOMATIC INDENT
            ' Stored colours come from Color.ToArgb. The outer FromArgb forces alpha to 255, so
            ' any saved alpha is ignored and every colour loads opaque.
            .ForeColor = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(GetIniInt(strSecName, "ForeColor", 0)))                                      '   EDITOR TEXT COLOR
            .BackColor = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(GetIniInt(strSecName, "Backcolor", vbWhite)))                                 '   EDITOR BACKGROUNG COLOR
            .Bold = GetIniBol(strSecName, "Bold", 0)                                 '   EDITOR TEXT BOLD
            .Italic = GetIniBol(strSecName, "Italic", 0)                             '   EDITOR TEXT ITALIC
            .SelFGnd = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(GetIniInt(strSecName, "SelFGnd", 0)))                  '   EDITOR SELECTED TEXT COLOR
            .SelBGnd = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(GetIniInt(strSecName, "SelBGnd", &HC0C0C0)))             '   EDITOR SELECTED BACKGROUND COLOR
        End With

        strSecName = "Programs"

        With Edit_Win(2)
            .Font.Font = GetIniString(strSecName, "Font", "Lucida Console")    '   EDITOR FONT
            .Font.Size = GetIniString(strSecName, "Size", "8")
            .TabSize = GetIniInt(strSecName, "Tab", 2)                            '   EDITOR TAB SIZE
            .TabEn = GetIniBol(strSecName, "TabEn", 0)                            '   EDITOR TAB ENABLE
            .AIndnt = GetIniBol(strSecName, "AIndent", True)                      '   EDITOR AUTOMATIC INDENT
            .ForeColor = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(GetIniInt(strSecName, "ForeColor", 0)))                                      '   EDITOR TEXT COLOR
            .BackColor = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(GetIniInt(strSecName, "Backcolor", vbWhite)))                                 '   EDITOR BACKGROUNG COLOR
            .Bold = GetIniBol(strSecName, "Bold", 0)                              '   EDITOR TEXT BOLD
            .Italic = GetIniBol(strSecName, "Italic", 0)                          '   EDITOR TEXT ITALIC
            .SelFGnd = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(GetIniInt(strSecName, "SelFGnd", 0)))                  '   EDITOR SELECTED TEXT COLOR
            .SelBGnd = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(GetIniInt(strSecName, "SelBGnd", &HC0C0C0)))            '   EDITOR SELECTED BACKGROUND COLOR
            .SelBold = GetIniBol(strSecName, "SelBold", 0)                        '  EDITOR SELECTED TEXT BOLD
            .SelItalic = GetIniBol(strSecName, "SelItalic", 0)                    '  ECITOR SELECTED TEXT ITALIC
            .VarFGnd = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(GetIniInt(strSecName, "VarFGnd", vbBlue)))                           '  EDITOR VARIABLE TEXT COLOR
            .VarBGnd = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(GetIniInt(strSecName, "VarBGnd", vbWhite)))                      '   EDITOR VARIABLE BACKGROUND COLOR
            .VarBold = GetIniBol(strSecName, "VarBold", 0)       '   EDITOR VARInstr BOLD
            .VarItalic = GetIniBol(strSecName, "VarItalic", 0)   '   EDITOR VARInstr ITALIC
            .CmtFGnd = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(GetIniInt(strSecName, "CmtFGnd", &H8000)))                   '   EDITOR COMMENT TEXT COLOR
            .CmtBGnd = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(GetIniInt(strSecName, "CmtBGnd", vbWhite)))              '   EDITOR COMMENT BACKGROUND COLOR
            .CmtBold = GetIniBol(strSecName, "CmtBold", 0)                        '  EDITOR COMMENT TEXT BOLD
            .CmtItalic = GetIniBol(strSecName, "CmtItalic", 0)                    '  ECITOR COMMENT TEXT ITALIC
            .KWdFGnd = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(GetIniInt(strSecName, "KWdFGnd", &H80)))                           '  EDITOR KEYWORD TEXT COLOR
            .KWdBGnd = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(GetIniInt(strSecName, "KWdBGnd", vbWhite)))                      '   EDITOR KEYWORD BACKGROUND COLOR
            .KWdBold = GetIniBol(strSecName, "KWdBold", 0)       '   EDITOR KEYWORD BOLD
            .KWdItalic = GetIniBol(strSecName, "KWdItalic", 0)   '   EDITOR KEYWORD ITALIC
            .NumFGnd = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(GetIniInt(strSecName, "NumFGnd", &H808000)))                   '   EDITOR NUMBER TEXT COLOR
            .NumBGnd = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(GetIniInt(strSecName, "NumBGnd", vbWhite)))              '   EDITOR NUMBER BACKGROUND COLOR
            .NumBold = GetIniBol(strSecName, "NumBold", 0)                        '  EDITOR NUMBER BOLD
            .NumItalic = GetIniBol(strSecName, "NumItalic", 0)                    '  ECITOR NUMBER ITALIC
            .TxtFGnd = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(GetIniInt(strSecName, "TxtFGnd", &H800000)))                    '  EDITOR TEXTSTART TEXT COLOR
            .TxtBGnd = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(GetIniInt(strSecName, "TxtBGnd", vbWhite)))               '   EDITOR TEXTSTART BACKGROUND COLOR
            .TxtBold = GetIniBol(strSecName, "TxtBold", 0)       '   EDITOR TEXTSTART BOLD
            .TxtItalic = GetIniBol(strSecName, "TxtItalic", 0)   '   EDITOR TEXTSTART ITALIC
            .SymFGnd = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(GetIniInt(strSecName, "SymFGnd", 200)))            '   EDITOR SYMBOL TEXT COLOR
            .SymBGnd = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(GetIniInt(strSecName, "SymBGnd", vbWhite)))       '   EDITOR SYMBOL BACKGROUND COLOR
            .SymBold = GetIniBol(strSecName, "SymBold", 0)                        '  EDITOR SYMBOL BOLD
            .SymItalic = GetIniBol(strSecName, "SymItalic", 0)                    '  ECITOR SYMBOL ITALIC
            .BrkFGnd = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(GetIniInt(strSecName, "BrkFGnd", vbWhite)))   '   EDITOR BREAKPOINT TEXT COLOR
            .BrkBGnd = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(GetIniInt(strSecName, "BrkBGnd", &H800000)))     '   EDITOR BREAKPOINT BACKGROUND COLOR
            .BrkNFGnd = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(GetIniInt(strSecName, "BrkNFGnd", &H800000)))   '   EDITOR NDREAKPOINT TEXT COLOR
            .BrkNBGnd = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(GetIniInt(strSecName, "BrkNBGnd", vbWhite)))     '   EDITOR NBREAKPOINT BACKGROUND COLOR
            .ExPtFGnd = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(GetIniInt(strSecName, "ExPtFGnd", vbCyan)))    '   EDITOR EXECUTIONPOINT TEXT COLOR
            .ExPtBGnd = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(GetIniInt(strSecName, "ExPtBGnd", &H80)))     '   EDITOR EXECUTIONPOINT BACKGROUND COLOR
        End With

        ' Reads DocCt + 1 sections, PGM_0 to PGM_DocCt. The saved DocCt counts only windows 1 and
        ' up, while section 0 is always written, so the two agree. Section names match without
        ' regard to case, so the Pgm_ headers written by WriteSetupInfo are found here. For
        ' example, Doc_Win(0 To 3) with window 2 at State -1 saves DocCt 2 and sections Pgm_0 to
        ' Pgm_2, which load back as Doc_Win(0 To 2).
        For a = 0 To iDoc_Ct
            ReDim Preserve Doc_Win(0 To a)
            strSecName = "PGM_" & Format$(a)
            Doc_Win(a).State = GetIniInt(strSecName, "State", 0)
            If a = 0 Then
                Doc_Win(a).Name = GetIniString(strSecName, "Name", "Program")
                Doc_Win(a).NewDoc = True
            Else
                Doc_Win(a).Name = GetIniString(strSecName, "Name", "Program" & Format$(a))
                ' A name equal to the default, whether the key is missing or was saved that way,
                ' marks the document as NewDoc.
                If Doc_Win(a).Name = "Program" & Format$(a) Then
                    Doc_Win(a).NewDoc = True
                End If

                ' The file history is rebuilt from the document names. Entry a gets the name of
                ' PGM_a, and the count ends at the last document index, replacing the
                ' FileHistoryCt read above.
                iFile_History_Ct = a
                ReDim Preserve strFile_History(0 To a)
                strFile_History(a) = Doc_Win(a).Name
            End If
            Doc_Win(a).Device = 1
            Doc_Win(a).LMD_Device = GetIniInt(strSecName, "LMDx", 1)        '   GET LMD DEVICE ID
            Doc_Win(a).WatchCt = GetIniInt(strSecName, "WatchCt", 0)            '   GET WATCH LIST COUNT
            ' Watch entries are used from index 1. With WatchCt 0 the list is not resized and
            ' keeps whatever it held.
            For b = 1 To Doc_Win(a).WatchCt
                ReDim Preserve Doc_Win(a).WatchList(0 To b)
                Doc_Win(a).WatchList(b).Name = GetIniString(strSecName, "WLName" & Format$(b), "")           '   GET WATCH VARIABLE NAME
                Doc_Win(a).WatchList(b).Value = GetIniString(strSecName, "WLValue" & Format$(b), "0")          '   GET WATCH VARIABLE VALUE
                Doc_Win(a).WatchList(b).EditWin = GetIniInt(strSecName, "WLEWin" & Format$(b), 0)           '   GET WATCH VARIABLE EDITOR WINDOW LOCATION
            Next b
        Next a

        For a = 0 To iComm_Ct
            ReDim Preserve ANSI_Win(0 To a)
            strSecName = "Comm_" & Format$(a)
            With ANSI_Win(a)
                .Window.State = GetIniInt(strSecName, "State", 0)                           '   ANSI COMM WINDOW STATE
                If a = 0 Then
                    .Window.Name = GetIniString(strSecName, "Name", "Terminal")                 '   ANSI COMM WINDOW NAME
                Else
                    .Window.Name = GetIniString(strSecName, "Name", "Terminal" & Format$(a))   '   ANSI COMM WINDOW NAME
                End If
                .Font.Font = GetIniString(strSecName, "Font", "Lucida Console")            '   ANSI COMM WINDOW FONT NAME
                .Font.Size = GetIniString(strSecName, "Size", "8")                          '   ANSI COMM WINDOW FONT SIZE
                .TabSize = GetIniInt(strSecName, "TabSize", 2)                              '   ANSI COMM WINDOW TAB SIZE
                ' Terminal colours are read as plain integers, not rebuilt through Color.FromArgb
                ' as the editor colours are.
                .ForeColor = GetIniLng(strSecName, "ForeColor", vbBlack)                  '   ANSI COMM WINDOW FORE COLOR
                .BackColor = GetIniLng(strSecName, "Backcolor", vbWhite)                   '   ANSI COMM WINDOW BACKGROUND COLOR
                .AutoName = GetIniBol(strSecName, "AutoName", True)                         '   ANSI COMM WINDOW AUTO FILE NAME
                .Rows = GetIniInt(strSecName, "Rows", 32)                                   '   ANSI COMM WINDOW COMM DISPLAY ROWS
                .Columns = GetIniInt(strSecName, "Columns", 60)                             '   ANSI COMM WINDOW COMM DISPLAY COLUMNS
                .ScrollRows = GetIniInt(strSecName, "ScrollRows", 2000)                     '   ANSI COMM WINDOW SCROLL ROWS
                .BlockCursor = GetIniInt(strSecName, "BlockCursor", 0)                      '   ANSI COMM WINDOW BLOCK CURSOR ENABLED
                .Port = GetIniInt(strSecName, "Port", 1)                                    '   ANSI COMM WINDOW COMM PORT NUMBER
                .Connected = GetIniBol(strSecName, "Connected", 0)                          '   ANSI COMM WINDOW COMM PORT STATE
                .Settings = GetIniString(strSecName, "Settings", "9600,N,8,1")      '   ANSI COMM WINDOW COMM PORT SETTINGS
                .TranslateCR = GetIniInt(strSecName, "TranslateCR", 0)                      '   TRANSLATE CR TO LFCR ON TERMINAL
                ' A negative value, such as -1 for VB True, is stored as 1. A value of 0 or a
                ' positive value is kept as read.
                If .TranslateCR < 0 Then .TranslateCR = 1                                    '   TRANSLATE CR TO LFCR ON TERMINAL
                .CRTranslate = GetIniInt(strSecName, "CRTranslate", 0)                      '   TRANSLATE CR TO CR ON SERIAL
                If .CRTranslate < 0 Then .CRTranslate = 1                                   '   TRANSLATE CR TO CR ON SERIAL
                .ControlHEX = GetIniInt(strSecName, "ControlHEX", 0)                        '   TRANSLATE CONTROL CHARS TO HEX
                If .ControlHEX < 0 Then .ControlHEX = 1                                     '   TRANSLATE CONTROL CHARS TO HEX
                .NotCRLF = GetIniInt(strSecName, "NotCRLF", 0)                              '   DISP INTENTIONAL CR AND LF CHAR
                If .NotCRLF < 0 Then .NotCRLF = 1                                           '   DISP INTENTIONAL CR AND LF CHAR
                .DisplayHEX = GetIniInt(strSecName, "DisplayHEX", 0)                         '   DISPLAY ALL CHARS IN HEX
                If .DisplayHEX < 0 Then .DisplayHEX = 1                                     '   DISPLAY ALL CHARS IN HEX
                .RTSActive = GetIniBol(strSecName, "RTSActive", 0)                          '   ANSI COMM WINDOW RTS LINE ACTIVE/INACTIVE

                .DTRActive = GetIniBol(strSecName, "DTRActive", 0)                          '   ANSI COMM WINDOW DTR LINE ACTIVE/INACTIVE

                .CharDelay = GetIniLng(strSecName, "CharDelay", 0)                          '   ANSI COMM WINDOW COMM PORT CHARACTER DELAY

                .LineDelay = GetIniLng(strSecName, "LineDelay", 0)                          '   ANSI COMM WINDOW COMM PORT LINE DELAY

                .TCP_LineDelay = GetIniLng(strSecName, "TCP_LineDelay", 100)                '   ANSI COMM WINDOW TCP LINE DELAY

                .Device = GetIniInt(strSecName, "Device", 1)                      '   ANSI COMM WINDOW DEVICE TYPE

                .CANEnabled = GetIniBol(strSecName, "CANInterface", 0)                      '   ANSI COMM WINDOW CAN INTERFACE TYPE

                .TCPIPEnabled = GetIniBol(strSecName, "TCPIPEnabled", 0)                    '   ANSI COMM WINDOW TCP IP ENABLED

                .NICIPAddress = GetIniString(strSecName, "NICAddress", "")                       '   ANSI COMM WINDOW NIC IP ADDRESS

                .IPAddress = GetIniString(strSecName, "TCPAddress", "")                       '   ANSI COMM WINDOW TCP IP ADDRESS

                .FKey_En = GetIniBol(strSecName, "FKeyEn", True)                            '   SHOW ANSI COMM FUNCTION KEYS
                .FButtons = GetIniInt(strSecName, "FButtons", 5)                            '   ANSI COMM WINDOW FKEYS PER GROUP
                .FuncGrp = GetIniInt(strSecName, "FGroup", 1)
                ' FGroupCt reads -1 when the key is missing. The group count is then inferred: a
                ' non-empty F25, the last key of group 5 at five keys per group, means 5 groups,
                ' otherwise 1.
                .FuncGrpCt = GetIniInt(strSecName, "FGroupCt", -1)
                If .FuncGrpCt = -1 Then
                    FuncKeyName = GetIniString(strSecName, "F25", "")
                    If FuncKeyName.Length > 0 Then
                        .FuncGrpCt = 5
                    Else
                        .FuncGrpCt = 1
                    End If
                End If
                ' Both arrays are used from index 1, and index 0 stays empty. Keys are laid out
                ' five per group here regardless of FButtons.
                ReDim .FuncGrpName(0 To .FuncGrpCt)
                ReDim .FuncKey(0 To .FuncGrpCt * 5)

                ' With function keys disabled nothing is read, so FuncKey and FuncGrpName keep
                ' only the empty entries made by ReDim.
                If .FKey_En Then
                    For b = 1 To .FuncGrpCt * 5
                        ' True for b = 1, 6, 11, 16, 21, the first key of each group. CInt(b / 5)
                        ' + 1 gives the group number: for b = 11, 2.2 rounds to 2, giving group 3.
                        ' The fraction is always .2, so the rounding never reaches the next group.
                        If (b - 1) Mod 5 = 0 Then
                            .FuncGrpName(CInt(b / 5) + 1) = GetIniString(strSecName, "FGrpName" & Format$(CInt(b / 5) + 1), "Group" & Format$(CInt(b / 5) + 1))
                        End If
                        .FuncKey(b) = fkGet_INI_Func_Key(strSecName, b)
                    Next b
                End If

            End With
        Next a

        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Rewrites the INI file from the current window, editor and terminal state.
    ''' </summary>
    Friend Sub WriteSetupInfo()
        Dim a As Integer, b As Integer, c As Integer, d As Integer
        Dim ffd As String, strKey As String
        Dim strSecName As String

        ' Errors are skipped line by line. A failed write leaves that key missing from the rebuilt
        ' file, and the save goes on.
        On Error Resume Next

        ffd = CurDir$()

        ' From here on, relative paths, strINI_FileName included if it is one, resolve against
        ' strStart_Dir.
        ChDir(strStart_Dir)

        ' Called before the file is opened for Output below, which empties it.
        Backup_File(strINI_FileName)

        ' The file is rebuilt from empty section headers in a fixed order before any key is
        ' written. Opening for Output empties it, so keys of closed windows or removed watch
        ' entries from an earlier save do not carry over. WritePrivateProfileString then fills
        ' these sections in this order instead of appending new ones at the end.
        iINI_FileNum = FreeFile()
        FileOpen(iINI_FileNum, strINI_FileName, OpenMode.Output)

        PrintLine(iINI_FileNum, "[CYRIRIO PROGRAMMER VERSION]")
        PrintLine(iINI_FileNum)
        PrintLine(iINI_FileNum, "[Setup]")
        PrintLine(iINI_FileNum)
        PrintLine(iINI_FileNum, "[Documents]")
        PrintLine(iINI_FileNum)
        PrintLine(iINI_FileNum, "[Programs]")
        PrintLine(iINI_FileNum)

        '   PGM WINDOWS

        b = -1
        For c = 0 To UBound(Doc_Win)
            ' Slot 0 is always saved, other windows only when State is 0 or more. b numbers the
            ' saved sections without gaps, so the same test in the key loop below must stay
            ' identical or keys land under the wrong section.
            If c = 0 Or Doc_Win(c).State >= 0 Then
                b = b + 1                                '   PROGRAM CT.
                PrintLine(iINI_FileNum, "[Pgm_" & Format$(b) & "]")         '   SET PGM SECTION NAME
                PrintLine(iINI_FileNum)
            End If
        Next c

        b = -1

        '   COMM WINDOWS
        For c = 0 To UBound(ANSI_Win)
            If c = 0 Or ANSI_Win(c).Window.State >= 0 Then
                b = b + 1                                '   PROGRAM CT.
                PrintLine(iINI_FileNum, "[Comm_" & Format$(b) & "]")       '   SET COMM SECTION NAME
                PrintLine(iINI_FileNum)
            End If
        Next c
        PrintLine(iINI_FileNum, "[LastOpened]")
        PrintLine(iINI_FileNum)
        FileClose(iINI_FileNum)

        ' The Write helpers use strIniFileName, so it must name the file before the first key is
        ' written.
        strIniFileName = strINI_FileName

        '   VERSION

        strSecName = "CYRIRIO PROGRAMMER VERSION"                                '   VERSION SECTION
        a = WriteIniString(strSecName, "Ver", strVersion)                   '   CyriRioPgm VERSION

        '   SETUP

        strSecName = "Setup"
        a = WriteIniString(strSecName, "State", Format$(frmCyriRioProgrammer.WindowState, ""))    '   CYRIRIO PROGRAMER WINDOW STATE
        a = WriteIniString(strSecName, "Left", Format$(lCyriRioPgmmr_Left, ""))                       '   CYRIRIO PROGRAMER LEFT
        a = WriteIniString(strSecName, "Top", Format$(lCyriRioPgmmr_Top, ""))                         '   CYRIRIO PROGRAMER TOP
        a = WriteIniString(strSecName, "Width", Format$(lCyriRioPgmmr_Width, ""))                     '   CYRIRIO PROGRAMER WIDTH
        a = WriteIniString(strSecName, "Height", Format$(lCyriRioPgmmr_Height, ""))                   '   CYRIRIO PROGRAMER HEIGHT
        a = WriteIniString(strSecName, "FullName", Format$(iCyriRioPgmmr_Full_Name, ""))             '   CYRIRIO PROGRAMER FULL PATH NAME
        a = WriteIniString(strSecName, "UseFileName", Format$(iCyriRioPgmmr_Use_FileName, ""))       '   CYRIRIO PROGRAMER USE FILE NAME FOR TERMINAL
        a = WriteIniString(strSecName, "RemFileHistory", Format$(iCyriRioPgmmr_Rem_FileHistory, "")) '   CYRIRIO PROGRAMER REMEMBER FILE HISTORY
        a = WriteIniString(strSecName, "MaxFileHistoryCt", Format$(iCyriRioPgmmr_Max_FileHistory, ""))       '   CYRIRIO PROGRAMER MAXIMUM FILE HISTORY COUNT
        a = WriteIniString(strSecName, "ShowAS", Format$(iCyriRioPgmmr_ShowAS, ""))                   '   CYRIRIO PROGRAMER SHOW SHADOW
        a = WriteIniString(strSecName, "FileHistoryCt", Format$(iFile_History_Ct, ""))              '   NUMBER OF FILES IN LASTOPENED FILE HISTORY
        ' Counts windows from index 1 with State 0 or more. Slot 0 is left out because the
        ' reader's 0 To DocCt loop always takes section 0 as well.
        a = WriteIniString(strSecName, "DocCt", Format$(iGet_Ct(1), ""))                      '   NUMBER OF PROGRAM WINDOWS
        a = WriteIniString(strSecName, "CommCt", Format$(iGet_Ct(2), ""))                 '   NUMBER OF TERMINAL WINDOWS
        a = WriteIniString(strSecName, "ShowBaudChange", CInt(bShowBaudChange).ToString)         '   ENABLE/DISABLE SHOW BAUD RATE CHANGE DIALOG ON SU
        a = WriteIniString(strSecName, "SUWarning", CInt(bSU_Warning).ToString)                  '   ENABLE/DISABLE SHOW SOFTWARE UPDATE WARNING

        '   DOCUMENT WINDOW

        strSecName = "Documents"
        With Edit_Win(1)
            a = WriteIniString(strSecName, "Font", .Font.Font)                   '   EDITOR FONT
            a = WriteIniString(strSecName, "Size", Format$(.Font.Size, ""))
            a = WriteIniString(strSecName, "Tab", Format$(.TabSize, ""))   '   EDITOR TAB SIZE
            a = WriteIniString(strSecName, "TabEn", CInt(.TabEn).ToString)   '   EDITOR TAB ENABLE
            a = WriteIniString(strSecName, "AIndent", CInt(.AIndnt).ToString)   '   EDITOR AUTOMATIC INDENT
            ' ToArgb includes the alpha byte, so opaque white is saved as -1. The reader discards
            ' the alpha again.
            a = WriteIniString(strSecName, "ForeColor", CStr(.ForeColor.ToArgb))                         '   EDITOR TEXT COLOR
            a = WriteIniString(strSecName, "BackColor", CStr(.BackColor.ToArgb))                     '   EDITOR BACKGROUNG COLOR
            a = WriteIniString(strSecName, "SelFGnd", CStr(.SelFGnd.ToArgb))                ' EDITOR SELECTED TEXT COLOR
            a = WriteIniString(strSecName, "SelBGnd", CStr(.SelBGnd.ToArgb))            ' EDITOR SELECTED BACKGROUND COLOR
        End With

        '   TEXT WINDOW

        strSecName = "Programs"
        With Edit_Win(2)
            a = WriteIniString(strSecName, "Font", .Font.Font)                    '   EDITOR FONT
            a = WriteIniString(strSecName, "Size", Format$(.Font.Size, ""))
            a = WriteIniString(strSecName, "Tab", Format$(.TabSize, CStr(0)))   '   EDITOR TAB SIZE
            ' CInt(True) is -1 and CInt(False) is 0. GetIniBol turns any nonzero value back into
            ' True.
            a = WriteIniString(strSecName, "TabEn", CInt(.TabEn).ToString)               '   EDITOR TAB ENABLE
            a = WriteIniString(strSecName, "AIndent", CInt(.AIndnt).ToString)      '   EDITOR AUTOMATIC INDENT
            a = WriteIniString(strSecName, "ForeColor", CStr(.ForeColor.ToArgb))                        '   EDITOR TEXT COLOR
            a = WriteIniString(strSecName, "Backcolor", CStr(.BackColor.ToArgb))                    '   EDITOR BACKGROUNG COLOR
            a = WriteIniString(strSecName, "Bold", CInt(.Bold).ToString)      '   EDITOR TEXT BOLD
            a = WriteIniString(strSecName, "Italic", CInt(.Italic).ToString)  '   EDITOR TEXT ITALIC
            a = WriteIniString(strSecName, "SelFGnd", CStr(.SelFGnd.ToArgb))               ' EDITOR SELECTED TEXT COLOR
            a = WriteIniString(strSecName, "SelBGnd", CStr(.SelBGnd.ToArgb))           ' EDITOR SELECTED BACKGROUND COLOR
            a = WriteIniString(strSecName, "SelBold", CInt(.SelBold).ToString)           ' EDITOR SELECTED TEXT BOLD
            a = WriteIniString(strSecName, "SelItalic", CInt(.SelItalic).ToString)       ' EDITOR SELECTED TEXT ITALIC
            a = WriteIniString(strSecName, "VarFGnd", CStr(.VarFGnd.ToArgb))                    ' EDITOR VAR TEXT COLOR
            a = WriteIniString(strSecName, "VarBGnd", CStr(.VarBGnd.ToArgb))               ' EDITOR VAR BACKGROUND COLOR
            a = WriteIniString(strSecName, "VarBold", CInt(.VarBold).ToString)      '   EDITOR VARInstr BOLD
            a = WriteIniString(strSecName, "VarItalic", CInt(.VarItalic).ToString)  '   EDITOR VARInstr ITALIC
            a = WriteIniString(strSecName, "CmtFGnd", CStr(.CmtFGnd.ToArgb))                  '   EDITOR COMMENT TEXT COLOR
            a = WriteIniString(strSecName, "CmtBGnd", CStr(.CmtBGnd.ToArgb))             '   EDITOR COMMENT BACKGROUND COLOR
            a = WriteIniString(strSecName, "CmtBold", CInt(.CmtBold).ToString)           ' EDITOR COMMENT TEXT BOLD
            a = WriteIniString(strSecName, "CmtItalic", CInt(.CmtItalic).ToString)       ' EDITOR COMMENT TEXT ITALIC
            a = WriteIniString(strSecName, "KWdFGnd", CStr(.KWdFGnd.ToArgb))                  '   EDITOR KEYWORD TEXT COLOR
            a = WriteIniString(strSecName, "KWdBGnd", CStr(.KWdBGnd.ToArgb))             '   EDITOR KEYWORD BACKGROUND COLOR
            a = WriteIniString(strSecName, "KWdBold", CInt(.KWdBold).ToString)      '   EDITOR KEYWORD BOLD
            a = WriteIniString(strSecName, "KWdItalic", CInt(.KWdItalic).ToString)  '   EDITOR KEYWORD ITALIC
            a = WriteIniString(strSecName, "NumFGnd", CStr(.NumFGnd.ToArgb))                  '   EDITOR NUMBER TEXT COLOR
            a = WriteIniString(strSecName, "NumBGnd", CStr(.NumBGnd.ToArgb))             '   EDITOR NUMBER BACKGROUND COLOR
            a = WriteIniString(strSecName, "NumBold", CInt(.NumBold).ToString)           ' EDITOR NUMBER TEXT BOLD
            a = WriteIniString(strSecName, "NumItalic", CInt(.NumItalic).ToString)       ' EDITOR NUMBER TEXT ITALIC
            a = WriteIniString(strSecName, "TxtFGnd", CStr(.TxtFGnd.ToArgb))                   ' EDITOR TEXTSTART TEXT COLOR
            a = WriteIniString(strSecName, "TxtBGnd", CStr(.TxtBGnd.ToArgb))              ' EDITOR TEXTSTART BACKGROUND COLOR
            a = WriteIniString(strSecName, "TxtBold", CInt(.TxtBold).ToString)      '   EDITOR TEXTSTART BOLD
            a = WriteIniString(strSecName, "TxtItalic", CInt(.TxtItalic).ToString)  '   EDITOR TEXTSTART ITALIC
            a = WriteIniString(strSecName, "SymFGnd", CStr(.SymFGnd.ToArgb))                   ' EDITOR SYMBOL TEXT COLOR
            a = WriteIniString(strSecName, "SymBGnd", CStr(.SymBGnd.ToArgb))              ' EDITOR SYMBOL BACKGROUND COLOR
            a = WriteIniString(strSecName, "SymBold", CInt(.SymBold).ToString)           ' EDITOR SYMBOL TEXT BOLD
            a = WriteIniString(strSecName, "SymItalic", CInt(.SymItalic).ToString)       ' EDITOR SYMBOL TEXT ITALIC
            a = WriteIniString(strSecName, "BrkFGnd", CStr(.BrkFGnd.ToArgb))                   ' EDITOR BREAKPOINT TEXT COLOR
            a = WriteIniString(strSecName, "BrkBGnd", CStr(.BrkBGnd.ToArgb))              ' EDITOR BREAKPOINT BACKGROUND COLOR
            a = WriteIniString(strSecName, "BrkNFGnd", CStr(.BrkNFGnd.ToArgb))                 ' EDITOR NBREAKPOINT TEXT COLOR
            a = WriteIniString(strSecName, "BrkNBGnd", CStr(.BrkNBGnd.ToArgb))            ' EDITOR NBREAKPOINT BACKGROUND COLOR
            a = WriteIniString(strSecName, "ExPtFGnd", CStr(.ExPtFGnd.ToArgb))                  '   EDITOR EXECUTIONPOINT TEXT COLOR
            a = WriteIniString(strSecName, "ExPtBGnd", CStr(.ExPtBGnd.ToArgb))             '   EDITOR EXECUTIONPOINT BACKGROUND COLOR
        End With

        b = -1
        For c = 0 To UBound(Doc_Win)
            ' Same test and numbering as the header loop above, and both agree with the DocCt
            ' written from iGet_Ct(1).
            If c = 0 Or Doc_Win(c).State >= 0 Then
                b = b + 1                                '   DOCUMENT CT.
                strSecName = "Pgm_" & Format$(b)                '   SET SECTION NAME
                a = WriteIniString(strSecName, "State", Format$(Doc_Win(c).State, ""))              '   DOCUMENT STATE
                a = WriteIniString(strSecName, "Name", Format$(Doc_Win(c).Name, ""))                '   DOCUMENT NAME
                a = WriteIniString(strSecName, "Device", Format$(Doc_Win(c).Device, ""))            '   DOCUMENT TYPE
                a = WriteIniString(strSecName, "LMDx", Format$(Doc_Win(c).LMD_Device, ""))          '   DOCUMENT LMD DEVICE ID
                a = WriteIniString(strSecName, "WatchCt", Format$(Doc_Win(c).WatchCt, ""))

                ' Entries 1 to WatchCt are written, and the reader sizes the list from WatchCt.
                For d = 1 To Doc_Win(c).WatchCt
                    a = WriteIniString(strSecName, "WLName" & Format$(d, ""), Doc_Win(c).WatchList(d).Name)                                '   DOCUMENT WATCH NAME
                    a = WriteIniString(strSecName, "WLValue" & Format$(d, ""), Doc_Win(c).WatchList(d).Value)                               '   DOCUMENT WATCH VALUE
                    a = WriteIniString(strSecName, "WLEWin" & Format$(d, ""), CStr(Doc_Win(c).WatchList(d).EditWin))         '   DOCUMENT WATCH WINDOW TYPE
                Next d
            End If
        Next c

        b = -1                                                          '   COMM WINDOW
        For c = 0 To UBound(ANSI_Win)
            ' Numbered as the section headers above, which skip closed windows (State < 0).
            If c > 0 And ANSI_Win(c).Window.State < 0 Then Continue For
            b = b + 1
            strSecName = "Comm_" & Format$(b)
            a = WriteIniString(strSecName, "State", ANSI_Win(c).Window.State.ToString)      '   ANSI COMM WINDOW STATE
            a = WriteIniString(strSecName, "Name", ANSI_Win(c).Window.Name)                          '   ANSI COMM WINDOW NAME
            a = WriteIniString(strSecName, "Font", ANSI_Win(c).Font.Font)                    '   ANSI COMM WINDOW FONT NAME
            a = WriteIniString(strSecName, "Size", ANSI_Win(c).Font.Size.ToString)                          '   ANSI COMM WINDOW FONT SIZE
            a = WriteIniString(strSecName, "Bold", CInt(ANSI_Win(c).Font.Bold).ToString)       '   EDITOR TEXT BOLD
            a = WriteIniString(strSecName, "Italic", CInt(ANSI_Win(c).Font.Italic).ToString)   '   EDITOR TEXT ITALIC
            a = WriteIniString(strSecName, "TabSize", ANSI_Win(c).TabSize.ToString)                                '   ANSI COMM WINDOW TAB SIZE
            a = WriteIniString(strSecName, "ForeColor", ANSI_Win(c).ForeColor.ToString)                      '   ANSI COMM WINDOW FORE COLOR
            a = WriteIniString(strSecName, "Backcolor", ANSI_Win(c).BackColor.ToString)                      '   ANSI COMM WINDOW BACKGROUND COLOR
            a = WriteIniString(strSecName, "AutoName", CInt(ANSI_Win(c).AutoName).ToString)                        '   ANSI COMM WINDOW AUTO FILE NAME
            a = WriteIniString(strSecName, "Rows", ANSI_Win(c).Rows.ToString)                                '   ANSI COMM WINDOW COMM DISPLAY ROWS
            a = WriteIniString(strSecName, "Columns", ANSI_Win(c).Columns.ToString)                          '   ANSI COMM WINDOW COMM DISPLAY COLUMNS
            a = WriteIniString(strSecName, "ScrollRows", ANSI_Win(c).ScrollRows.ToString)             '   ANSI COMM WINDOW SCROLL ROWS
            a = WriteIniString(strSecName, "BlockCursor", ANSI_Win(c).BlockCursor.ToString)                  '   ANSI COMM WINDOW BLOCK CURSOR ENABLED
            a = WriteIniString(strSecName, "Port", ANSI_Win(c).Port.ToString)                                '   ANSI COMM WINDOW COMM PORT NUMBER
            a = WriteIniString(strSecName, "Connected", CInt(ANSI_Win(c).Connected).ToString)          '   ANSI COMM WINDOW COMM PORT STATE
            a = WriteIniString(strSecName, "Settings", ANSI_Win(c).Settings)            '   ANSI COMM WINDOW COMM PORT SETTINGS
            a = WriteIniString(strSecName, "TranslateCR", ANSI_Win(c).TranslateCR.ToString)          '   ANSI COMM WINDOW COMM PORT SETTINGS
            a = WriteIniString(strSecName, "CRTranslate", ANSI_Win(c).CRTranslate.ToString)          '   ANSI COMM WINDOW COMM PORT SETTINGS
            a = WriteIniString(strSecName, "ControlHEX", ANSI_Win(c).ControlHEX.ToString)            '   ANSI COMM WINDOW COMM PORT SETTINGS
            a = WriteIniString(strSecName, "NotCRLF", ANSI_Win(c).NotCRLF.ToString)                  '   ANSI COMM WINDOW COMM PORT SETTINGS
            a = WriteIniString(strSecName, "DisplayHEX", ANSI_Win(c).DisplayHEX.ToString)            '   ANSI COMM WINDOW COMM PORT SETTINGS

            a = WriteIniString(strSecName, "RTSActive", CInt(ANSI_Win(c).RTSActive).ToString)        '   ANSI COMM WINDOW RTS LINE ACTIVE/INACTIVE

            a = WriteIniString(strSecName, "DTRActive", CInt(ANSI_Win(c).DTRActive).ToString)        '   ANSI COMM WINDOW DTR LINE ACTIVE/INACTIVE

            a = WriteIniString(strSecName, "CharDelay", ANSI_Win(c).CharDelay.ToString)             '   ANSI COMM WINDOW COMM PORT CHARACTER DELAY

            a = WriteIniString(strSecName, "LineDelay", ANSI_Win(c).LineDelay.ToString)             '   ANSI COMM WINDOW COMM PORT LINE DELAY

            a = WriteIniString(strSecName, "TCP_LineDelay", ANSI_Win(c).TCP_LineDelay.ToString)     '   ANSI COMM WINDOW TCP LINE DELAY

            a = WriteIniString(strSecName, "Device", ANSI_Win(c).Device.ToString)                    '   ANSI COMM WINDOW DEVICE TYPE

            a = WriteIniString(strSecName, "CANInterface", CInt(ANSI_Win(c).CANEnabled).ToString)     '   ANSI COMM WINDOW CAN INTERFACE TYPE

            a = WriteIniString(strSecName, "TCPIPEnabled", CInt(ANSI_Win(c).TCPIPEnabled).ToString)     '   ANSI COMM WINDOW TCP IP ENABLED

            a = WriteIniString(strSecName, "NICAddress", ANSI_Win(c).NICIPAddress)

            a = WriteIniString(strSecName, "TCPAddress", ANSI_Win(c).IPAddress)

            a = WriteIniString(strSecName, "FKeyEn", CInt(ANSI_Win(c).FKey_En).ToString)            '   ANSI COMM WINDOW SHOW FUNCTION KEYS

            a = WriteIniString(strSecName, "FButtons", ANSI_Win(c).FButtons.ToString)        '   ANSI COMM WINDOW FKEYS PER GROUP

            a = WriteIniString(strSecName, "FGroup", ANSI_Win(c).FuncGrp.ToString)
            a = WriteIniString(strSecName, "FGroupCt", ANSI_Win(c).FuncGrpCt.ToString)

            ' Mirrors the read loop, with five keys per group and each group name written with the
            ' group's first key. Nothing is written while keys are disabled, so those keys are
            ' absent from the rebuilt file.
            If ANSI_Win(c).FKey_En Then
                For d = 1 To ANSI_Win(c).FuncGrpCt * 5
                    If (d - 1) Mod 5 = 0 Then
                        strKey = ANSI_Win(c).FuncGrpName(CInt(d / 5) + 1)
                        If Len(strKey) = 0 Then strKey = " "
                        a = WriteIniString(strSecName, "FGrpName" & Format$(CInt(d / 5) + 1, ""), strKey)

                    End If
                    ' Caption and Data are joined with Chr(149), and fkGet_INI_Func_Key splits at
                    ' that character.
                    a = WriteIniString(strSecName, "F" & d.ToString(), ANSI_Win(c).FuncKey(d).Caption & Chr(149) & ANSI_Win(c).FuncKey(d).Data)
                Next d
            End If
        Next c

        strSecName = "LastOpened"

        ' History is written only when RemFileHistory is not 0 (the default -1 remembers it), as
        ' AddFile keeps it. Otherwise [LastOpened] stays empty in the new file.
        If iCyriRioPgmmr_Rem_FileHistory <> 0 Then

            ' strFile_History is used from index 1. FileHistoryCt in [Setup] gives the number of
            ' entries.
            For c = 1 To iFile_History_Ct
                a = WriteIniString(strSecName, "FILE" & Format$(c, ""), strFile_History(c))

            Next c
        End If

    End Sub

    ''' <summary>
    ''' Reads function key iFunc stored as Caption, separator, Data, where the separator is a tab or
    ''' Chr(149). A value with no separator yields empty Caption and Data, and its text is dropped.
    ''' </summary>
    Function fkGet_INI_Func_Key(ByVal strSecName As String, ByVal iFunc As Integer) As VELLENO_FUNC_KEY
        Dim i As Integer
        Dim Tmp As String

        Tmp = GetIniString(strSecName, "F" & Format$(iFunc), "")
        i = InStr(1, Tmp, vbTab)
        i = CInt(i + InStr(1, Tmp, Chr(149)))
        If i > 0 Then
            fkGet_INI_Func_Key.Caption = Mid(Tmp, 1, i - 1)
            fkGet_INI_Func_Key.Data = Mid(Tmp, i + 1)
        Else
            fkGet_INI_Func_Key.Caption = ""
            fkGet_INI_Func_Key.Data = ""
        End If
    End Function

    ''' <summary>
    ''' Any nonzero number reads as True and 0 as False. A default given as True arrives as -1 and
    ''' also reads as True.
    ''' </summary>
    Public Function GetIniBol(ByVal SectionName As String, ByVal KeyName As String, ByVal iDefault As Integer) As Boolean

        GetIniBol = CBool(GetPrivateProfileInt(SectionName, KeyName, iDefault, strIniFileName)) '<= Returns: 1=Yes, 0=No

    End Function

    Public Function GetIniInt(ByVal SectionName As String, ByVal KeyName As String, ByVal iDefault As Integer) As Integer

        GetIniInt = CInt(GetPrivateProfileInt(SectionName, KeyName, iDefault, strIniFileName)) '<= Returns: Inifile char to Long

    End Function

    Public Function GetIniLng(ByVal SectionName As String, ByVal KeyName As String, ByVal lDefault As Long) As Long

        Dim bytBuffer(0 To 100) As Byte

        ' The result passes through CInt, so it stays within the Integer range although the
        ' function returns Long.
        GetIniLng = CInt(GetPrivateProfileInt(SectionName, KeyName, lDefault, strIniFileName)) '<= Returns: Inifile char to Long

    End Function

    Public Function GetIniString(ByVal SectionName As String, ByVal KeyName As String, ByVal strDefault As String) As String

        Dim iRtnLen As Integer
        Dim strRtn As String

        strRtn = Space(2047)
        ' The buffer holds 2047 characters, so longer values come back cut to 2046. The return
        ' value is the count copied, without the terminating null. A missing key returns
        ' strDefault.
        iRtnLen = GetPrivateProfileString(SectionName, KeyName, strDefault, strRtn, 2047, strIniFileName)
        GetIniString = Left(strRtn, iRtnLen)

    End Function

    ''' <summary>
    ''' Returns -1, CInt(True), when the API call succeeds and 0 when it fails.
    ''' </summary>
    Public Function WriteIniString(ByVal SectionName As String, ByVal KeyName As String, ByVal IniString As String) As Integer

        If WritePrivateProfileString(SectionName, KeyName, IniString, strIniFileName) Then
            WriteIniString = CInt(True)
        Else
            WriteIniString = False
        End If

    End Function

    Public Function WriteIniSection(ByVal SectionName As String, ByVal IniString As String) As Integer

        Dim KeyName As String = vbNullString

        If WritePrivateProfileSection(SectionName, KeyName, strIniFileName) Then
            WriteIniSection = CInt(True)
        Else
            WriteIniSection = False
        End If
    End Function

    ''' <summary>
    ''' Counts windows from index 1 to the upper bound whose State is 0 or more; slot 0 is never
    ''' counted. Any iType other than 1 or 2 returns 0 because the loop does not run.
    ''' </summary>
    Function iGet_Ct(ByVal iType As Integer) As Integer
        Dim a As Integer, iTotal As Integer, iWCt As Integer

        If iType = 1 Then
            iWCt = UBound(Doc_Win)
        ElseIf iType = 2 Then
            iWCt = UBound(ANSI_Win)
        End If
        For a = 1 To iWCt
            Select Case iType
                Case 1
                    If Doc_Win(a).State >= 0 Then iTotal = iTotal + 1
                Case 2
                    If ANSI_Win(a).Window.State >= 0 Then iTotal = iTotal + 1
            End Select
        Next a

        iGet_Ct = iTotal
    End Function

    ''' <summary>
    ''' Reads every line of the already open file iINI_FileNum into INI_Array(1 To lINI_Count), and
    ''' index 0 stays empty. An empty file leaves lINI_Count at 0. The file must be open for input
    ''' before the call, and it is not closed here.
    ''' </summary>
    Public Sub ReadSetupInfo()

        '   READ INI FILE DATA

        ReDim INI_Array(0)
        lINI_Count = 0
        Do Until EOF(iINI_FileNum)
            lINI_Count = lINI_Count + 1
            ReDim Preserve INI_Array(0 To lINI_Count)
            INI_Array(lINI_Count) = LineInput(iINI_FileNum)
        Loop

    End Sub

End Module
