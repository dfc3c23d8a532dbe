' Holds the editor's shared state and helpers: numeric codes for I/O functions, devices, file
' dialogs and control characters; structures for editor, document and terminal windows; and
' module-level arrays that the forms and editor controls read and write. At start-up
' GetCommandLineSettings fixes the version, the preferences folder and the INI file name, and
' InitSettings fills default motion and I/O values. A typed or loaded command reaches
' MakeLoad_Cmd, which splits it with ftFindNextField, checks names with bTestLabel and wFindLabel,
' writes each field into the active editor in its own colors, and records new labels and variables
' through AddPgmLbl and AddUsrVar. Tables read by bSet_EditorSettings and those recorded names
' then fill the combo boxes. Most routines act on CTLe(iActiveDoc) or ANSI_Win(iActiveCom), so
' those indexes must point at existing entries before they run.
Imports CommPort
Imports RTBExVB
Imports System.IO
Imports System.IO.Ports

Module StartUpModule
    ''' <summary>
    ''' I/O function codes kept in IO_PORT.IO_Type. They skip 9, 10, 19 and 22, and each equals the
    ''' position of the matching IOTYPES member, e.g. MVG is 17 and IOTYPES.MVG is the 18th member,
    ''' value 17; ADC_V and ADC_C below take 9 and 10.
    ''' </summary>
    Friend Const USERIN As Integer = 0
    Friend Const HOME As Integer = 1
    Friend Const LIMITP As Integer = 2
    Friend Const LIMITM As Integer = 3
    Friend Const GO As Integer = 4
    Friend Const STOPM As Integer = 5
    Friend Const PAUSE As Integer = 6
    Friend Const JOGP As Integer = 7
    Friend Const JOGM As Integer = 8
    Friend Const RESET As Integer = 11
    Friend Const CAPTURE As Integer = 12
    Friend Const STPDIR As Integer = 13
    Friend Const ENCAB As Integer = 14
    Friend Const UPDN As Integer = 15
    Friend Const USEROT As Integer = 16
    Friend Const MVG As Integer = 17
    Friend Const FAULT As Integer = 18
    Friend Const VCHG As Integer = 20
    Friend Const LR As Integer = 21
    Friend Const MVGPOS As Integer = 23
    Friend Const ASACTV As Integer = 24
    Friend Const MUACTV As Integer = 25
    Friend Const ENCAOUT As Integer = 26
    Friend Const ENCBOUT As Integer = 27
    Friend Const TRIPOUT As Integer = 28
    Friend Const ATTNOUT As Integer = 29
    ''' <summary>
    ''' Polarity values for IO_Active on digital ports; InitSettings makes every digital port
    ''' high-active.
    ''' </summary>
    Friend Const HIACTV As Integer = 1
    Friend Const LOACTV As Integer = 0
    ''' <summary>
    ''' Analog input codes in the same numbering as the I/O function codes above, filling positions
    ''' 9 and 10.
    ''' </summary>
    Friend Const ADC_V As Integer = 9
    Friend Const ADC_C As Integer = 10
    ''' <summary>
    ''' For an analog voltage input IO_Active holds its range rather than a polarity, as
    ''' InitSettings does for I5 with VOLTS5.
    ''' </summary>
    Friend Const VOLTS5 As Integer = 0
    Friend Const VOLTS10 As Integer = 1
    ''' <summary>
    ''' Range values for an analog current input, kept in IO_Active the same way.
    ''' </summary>
    Friend Const MA0_20 As Integer = 0
    Friend Const MA4_20 As Integer = 1
    Friend Const PLUS As Integer = 1
    Friend Const MINUS As Integer = 0
    'LM Data
    Friend Const LM_NRM = 1
    Friend Const LM_MTN = 2
    Friend Const LM_PGM = 3
    ''' <summary>
    ''' Each _NOD value is its plain counterpart plus 3, e.g. LM_PGM 3 and LM_PGM_NOD 6.
    ''' </summary>
    Friend Const LM_NRM_NOD As Integer = 4
    Friend Const LM_MTN_NOD As Integer = 5
    Friend Const LM_PGM_NOD As Integer = 6
    ''' <summary>
    ''' Device codes. ILOWCOST and LMDxM share 1; SetupDialog maps Device 1, 2 and 3 to the .ixt,
    ''' .axt and .mxt filters, the same order as LMDxM, ASDRIVE and CYRIRIO.
    ''' </summary>
    Friend Const SELDEV As Integer = 0
    Friend Const ILOWCOST As Integer = 1
    Friend Const LMDxM As Integer = 1
    Friend Const ASDRIVE As Integer = 2
    Friend Const CYRIRIO As Integer = 3
    Friend Const SLEW_STAGE As Integer = 1
    Friend Const SLEW_STOP As Integer = 2
    Friend Const CREEP_STAGE As Integer = 3
    Friend Const CREEP_STOP As Integer = 4
    Friend Const HM_TO_ZERO As Integer = 64

    Friend Const SL_M_CP_P As Integer = 1
    Friend Const SL_M_CP_M As Integer = 2
    Friend Const SL_P_CP_M As Integer = 3
    Friend Const SL_P_CP_P As Integer = 4
    Friend Const LIMIT_STOP As Integer = 8
    Friend Const LIMIT_REBOUND As Integer = 128
    Friend Const LIMIT_RBD_MAX As Integer = 16
    ''' <summary>
    ''' LIMIT_RBD_CT is three steps of LIMIT_RBD_INC (3 × 16 = 48), and LIMIT_REBOUND at 128 lies
    ''' above all the other limit values here.
    ''' </summary>
    Friend Const LIMIT_RBD_CT As Integer = 48
    Friend Const LIMIT_RBD_INC As Integer = 16
    ''' <summary>
    ''' BOTH is DOC plus COMM (1 + 2 = 3), so each can be tested as a bit of it.
    ''' </summary>
    Friend Const DOC = 1
    Friend Const COMM = 2
    Friend Const BOTH = 3
    Friend Const FINEMOVE = 5
    Friend Const COURSEMOVE = 60
    ''' <summary>
    ''' Column at which MakeLoad_Cmd places an appended comment: a command of 6 characters is
    ''' followed by 16 spaces and then the apostrophe.
    ''' </summary>
    Friend Const COMMENT_STRT = 22
    ''' <summary>
    ''' Written as &amp;HRRGGBB: vbRed has its bits in the high byte and vbBlue in the low byte.
    ''' </summary>
    Friend Const vbBlack = &H0
    Friend Const vbBlue = &H80
    Friend Const vbGreen = &H8000
    Friend Const vbCyan = &H8080
    Friend Const vbRed = &H800000
    Friend Const vbMagenta = &H800080
    Friend Const vbBrown = &H808000
    Friend Const vbLGray = &HC0C0C0
    Friend Const vbGray = &H808080
    Friend Const vbLBlue = &HC8
    Friend Const vbLGreen = &HFF00
    Friend Const vbLCyan = &HFFFF
    Friend Const vbLRed = &HFF0000
    Friend Const vbLMagenta = &HFF00FF
    Friend Const vbYellow = &HFFFF00
    Friend Const vbWhite = &HFFFFFF
    'GPIB Commands
    Friend strDN As String = "!"
    Friend iStrtAddr As Integer = 1
    Friend strFrom As String = ""
    Friend strTo As String = ""
    Friend strSrcDestFile As String = ""
    ''' <summary>
    ''' Three parallel arrays of 769 entries each (indices 0 to 768).
    ''' </summary>
    Friend lVAxis(768) As Long
    Friend lPAxis(768) As Long
    Friend fTAxis(768) As Single
    Friend bStackViewer As Boolean = False
    Friend strInputVar As String = ""
    Friend bInputPending As Boolean = False
    Friend strInputResponse As String = ""
    ''' <summary>
    ''' MakeLoad_Cmd sets bSU_Warning once the "Su" power-up warning has been shown, and sets
    ''' bShow_SU_Warning instead while bLoaded is still False, so the warning can be given once
    ''' loading ends.
    ''' </summary>
    Friend bSU_Warning As Boolean = False
    Friend bShow_SU_Warning As Boolean = False
    Friend bLoaded As Boolean = False
    Friend Const MAX_FUNC_KEYS As Integer = 100 'Maximum number of function keys supported.
    Friend Const FUNC_REPEAT_STACK As Integer = 5 'Max number of repeat counters.
    ''' <summary>
    ''' ASCII control codes; several share a value under two names, e.g. CTRL_A and SOH are both 1,
    ''' CTRL_C and ETX both 3, CTRL_E and ENQ both 5.
    ''' </summary>
    Friend Const CTRL_A As Integer = &H1
    Friend Const SOH = &H1
    Friend Const STX = &H2
    Friend Const CTRL_C As Integer = &H3
    Friend Const ETX = &H3
    Friend Const EOT = 4
    Friend Const ENQ = &H5
    Friend Const CTRL_E As Integer = &H5
    Friend Const ACK = 6
    Friend Const TABCHR = &H9
    Friend Const LF = &HA
    Friend Const CR = &HD
    Friend Const DLE As Integer = &H10
    Friend Const XON As Integer = &H11
    Friend Const XOFF As Integer = &H13
    Friend Const NAK = 21
    Friend Const QUOTE = &H22
    ''' <summary>
    ''' ASCII codes of the digit characters 0, 5 and 9.
    ''' </summary>
    Friend Const ZERO = &H30
    Friend Const FIVE = &H35
    Friend Const NINE = &H39
    ''' <summary>
    ''' ASCII codes of the characters @, ^ and _, then of lower-case letters (c, d, f, m, o, p, r,
    ''' t, v).
    ''' </summary>
    Friend Const Com_AT As Integer = &H40
    Friend Const CAROT As Integer = &H5E
    Friend Const U_LINE As Integer = &H5F
    Friend Const CAP_ON = &H63
    Friend Const L_D = &H64
    Friend Const F_KEY = &H66
    Friend Const L_M = &H6D
    Friend Const CAP_OFF = &H6F
    Friend Const L_P = &H70
    Friend Const L_R = &H72
    Friend Const L_T = &H74
    Friend Const L_V = &H76
    ''' <summary>
    ''' iMode values for drGet_File, which only tests for SAVE_FILE; any other value opens the open
    ''' dialog.
    ''' </summary>
    Friend Const SAVE_FILE = 1
    Friend Const OPEN_FILE = 2
    ''' <summary>
    ''' These are the iDest numbers that drGet_File and SetupDialog test as literals: 1 capture, 2
    ''' comm, 3 preferences, 4 upgrade, 5 active document, 6 new file, 7 source/destination.
    ''' </summary>
    Friend Const CAPTUREFILE = 1
    Friend Const COMMFILE = 2
    Friend Const PREFSFILE = 3
    Friend Const UPGDFILE = 4
    Friend Const EDITFILE = 5
    Friend Const NEWFILE = 6
    Friend Const UPDNFILE = 7
    'Stack program length.
    Friend Const PGM_LENGTH = 11120
    Friend Const LBL_TBL_SIZE = 336
    ''' <summary>
    ''' Receives the name chosen through drGet_File with iDest 6.
    ''' </summary>
    Friend strNewFileName As String
    Friend bNewWindow As Boolean
    Friend ILOWCOSTView As EDITOR_WINDOW
    Friend TXTView As EDITOR_WINDOW
    ''Global Motion Settings
    Public Structure MOTION_VAR
        Friend MO_Value As Long
        Friend MO_Comment As String
    End Structure
    ''' <summary>
    ''' Global* hold the defaults set by InitSettings; Current* start as copies of them.
    ''' </summary>
    Friend GlobalAccel As MOTION_VAR
    Friend GlobalDecel As MOTION_VAR
    Friend GlobalVI As MOTION_VAR
    Friend GlobalVM As MOTION_VAR
    Friend GlobalMsel As MOTION_VAR
    Friend GlobalRC As MOTION_VAR
    Friend GlobalHC As MOTION_VAR
    Friend CurrentAccel As MOTION_VAR
    Friend CurrentDecel As MOTION_VAR
    Friend CurrentVI As MOTION_VAR
    Friend CurrentVM As MOTION_VAR
    Friend CurrentMsel As MOTION_VAR
    Friend CurrentRC As MOTION_VAR
    Friend CurrentHC As MOTION_VAR
    ''Global IO Settings
    Public Structure IO_PORT
        ''' <summary>
        ''' IO_Type holds one of the I/O function codes, IO_Active a polarity or, for analog inputs,
        ''' a range.
        ''' </summary>
        Friend IO_Type As Integer
        Friend IO_Active As Integer
        Friend IO_Comment As String
    End Structure
    Public Structure IO_STATE
        ''' <summary>
        ''' Live state of a port, whether it has changed since it was last handled, and its comment;
        ''' InitSettings clears the state and the change flag.
        ''' </summary>
        Friend IO_State As Boolean
        Friend IO_Chgd As Boolean
        Friend IO_CMNT As String
    End Structure
    Friend GlobalI1 As IO_PORT
    Friend GlobalI2 As IO_PORT
    Friend GlobalI3 As IO_PORT
    Friend GlobalI4 As IO_PORT
    Friend StateI1 As IO_STATE
    Friend StateI2 As IO_STATE
    Friend StateI3 As IO_STATE
    Friend StateI4 As IO_STATE
    Friend GlobalO1 As IO_PORT
    Friend GlobalO2 As IO_PORT
    Friend GlobalO3 As IO_PORT
    Friend StateO1 As IO_STATE
    Friend StateO2 As IO_STATE
    Friend StateO3 As IO_STATE
    ''' <summary>
    ''' I5 is set up as an analog voltage input and EI as a digital user input by InitSettings.
    ''' </summary>
    Friend GlobalI5 As IO_PORT
    Friend GlobalEI As IO_PORT
    'Global Programs
    Friend DummyUV() As USER_VAR
    ''' <summary>
    ''' Indexed by document number. MakeLoad_Cmd sets them on a "pg" line, and AddUsrVar uses
    ''' bGlobal to choose between the global and local variable tables.
    ''' </summary>
    Friend bPgmming() As Boolean
    Friend bGlobal() As Boolean
    Public Structure MCode_VAR
        ''' <summary>
        ''' Filled by iLoad_RWs from one CSV row: CODE, IVF, RDWR, PI and PS from the first five
        ''' columns; DFLT and VAL both from the sixth; VAL2 and VAL3 from optional seventh and
        ''' eighth columns, else empty. The Fill* routines filter on IVF, RDWR and PI.
        ''' </summary>
        Friend CODE As String
        Friend IVF As String
        Friend RDWR As String
        Friend PI As String
        Friend PS As String
        Friend DFLT As String
        Friend VAL As String
        Friend VAL2 As String
        Friend VAL3 As String
    End Structure
    ''' <summary>
    ''' Filled from index 1 by iLoad_RWs; element 0 stays unused, and the combo-box loops start at
    ''' 1.
    ''' </summary>
    Friend IRWVars() As MCode_VAR
    Public Structure ErrCode
        ''' <summary>
        ''' One row of the error-code table; Set_USER_Error turns Code into a number with Val.
        ''' </summary>
        Friend Name As String
        Friend Code As String
        Friend Description As String
    End Structure
    Friend IECs() As ErrCode
    Friend iGlblAO As Integer
    ''' <summary>
    ''' Member positions 0 to 29 match the Integer I/O codes above; NU_1 and NU_2 fill positions 19
    ''' and 22, which have no constant.
    ''' </summary>
    Public Enum IOTYPES
        USER_IN
        HOME
        LIMITP
        LIMITM
        GO
        STOP_IN
        PAUSE
        JOGP
        JOGM
        ADC_V5
        ADC_C
        RESET
        CAPT
        STP
        ENCA
        ENCB
        USER_OUT
        MVG
        FAULT
        NU_1
        VCHG
        LR
        NU_2
        MVGPOS
        ASACTV
        MUACTV
        ENCA_OUT
        ENCB_OUT
        TRPOUT
        ATTNOUT
    End Enum
    ''' <summary>
    ''' 33 slots (0 to 32). iLoad_TYPs writes one text line per slot from index 0 and does not
    ''' resize the array.
    ''' </summary>
    Friend ITYPs(32) As String
    Friend INPT(32) As Integer
    Friend OTPT(32) As Integer
    Public Structure IO_SETUP
        Dim Type As Integer
        Dim Active As Integer
        Dim SrcSnk As Integer
    End Structure
    Friend IOS() As IO_SETUP
    Friend INPS() As IO_SETUP
    Friend OTPS() As IO_SETUP
    Friend INPL() As Integer
    Friend INPE() As Integer
    'Constants defining available iMode characteristics.
    Public Enum MOTCOND
        VC = 1      'True if Go command was sent and motion hasn't stopped.
        MV = 2      'True if motor is moving.
        MP = 4
        POS = 8
        VEL = 16
        ER = 32
    End Enum
    'Structure containing current motion parameters.
    Public Structure MOTIONDATA
        ''' <summary>
        ''' Booleans for the three flag conditions of MOTCOND and values for the other three.
        ''' </summary>
        Public VC As Boolean
        Public MV As Boolean
        Public MP As Boolean
        Dim POS As Long
        Dim VEL As Long
        Dim ER As Integer
    End Structure
    ''' <summary>
    ''' Three editor style sets, indices 0 to 2.
    ''' </summary>
    Friend Edit_Win(2) As EDITOR_WINDOW
    'The setup screen initializes flag
    Friend bSetup As Boolean
    'Version string
    Friend strVersion As String
    Friend sVersion As Single
    'Application directory
    Friend strApp_Dir As String
    'Preferences directory
    Friend strStart_Dir As String
    'Factory tuning flag.
    Friend bFactory As Boolean
    ''' <summary>
    ''' Set by the -c, -d and -s command-line switches in GetCommandLineSettings; each starts False
    ''' unless its switch is given.
    ''' </summary>
    Friend bCAN_Enabled As Boolean
    Friend bDebug As Boolean
    Friend bSPI_Enabled As Boolean
    Friend bNewTab As Boolean
    Friend bNewDoc As Boolean
    Friend iNewDocTyp As Integer
    ''' <summary>
    ''' Tab pages and their count.
    ''' </summary>
    Friend TBP() As TabPage
    Friend iTabCt As Integer
    'Editor Window data
    Public Structure EDITOR_FONT
        Dim Font As String
        Dim Size As Single
        Dim Bold As Boolean
        Dim Italic As Boolean
    End Structure
    ''' <summary>
    ''' Style set for the editor. Each field kind (Var, Cmt, KWd, Num, Txt, Sym) has foreground,
    ''' background, bold and italic; MakeLoad_Cmd reads fields of these names from
    ''' CTLe(iActiveDoc).DOCView when it colors each field.
    ''' </summary>
    Public Structure EDITOR_WINDOW
        Dim Font As EDITOR_FONT
        Dim TabSize As Integer
        Dim TabEn As Boolean
        Dim AIndnt As Boolean
        Dim ForeColor As Color
        Dim BackColor As Color
        Dim Bold As Boolean
        Dim Italic As Boolean
        Dim SelFGnd As Color
        Dim SelBGnd As Color
        Dim SelBold As Boolean
        Dim SelItalic As Boolean
        Dim VarFGnd As Color
        Dim VarBGnd As Color
        Dim VarBold As Boolean
        Dim VarItalic As Boolean
        Dim CmtFGnd As Color
        Dim CmtBGnd As Color
        Dim CmtBold As Boolean
        Dim CmtItalic As Boolean
        Dim KWdFGnd As Color
        Dim KWdBGnd As Color
        Dim KWdBold As Boolean
        Dim KWdItalic As Boolean
        Dim NumFGnd As Color
        Dim NumBGnd As Color
        Dim NumBold As Boolean
        Dim NumItalic As Boolean
        Dim TxtFGnd As Color
        Dim TxtBGnd As Color
        Dim TxtBold As Boolean
        Dim TxtItalic As Boolean
        Dim SymFGnd As Color
        Dim SymBGnd As Color
        Dim SymBold As Boolean
        Dim SymItalic As Boolean
        Dim BrkFGnd As Color
        Dim BrkBGnd As Color
        Dim BrkNFGnd As Color
        Dim BrkNBGnd As Color
        Dim ExPtFGnd As Color
        Dim ExPtBGnd As Color
        ''' <summary>
        ''' Text that starts a comment in this window's style.
        ''' </summary>
        Dim CmtStrt As String
        Dim Changed As Boolean
    End Structure
    ''' <summary>
    ''' Result kinds of wFindLabel, numbered 0 to 4. A match in the caller's UV table is reported as
    ''' the literal 2, which is LCL_LBL.
    ''' </summary>
    Public Enum TBLTYPE
        NOT_FND
        GBL_LBL
        LCL_LBL
        PGM_LBL
        RSRVD_WD
    End Enum
    ''' <summary>
    ''' Numbering starts at 1, so a zero mode matches none of these.
    ''' </summary>
    Public Enum INPUTMODES
        TERMINAL = 1
        DOWNLOAD
        UPLOAD
        RAMVIEW
        RUNPGM
    End Enum
    ''' <summary>
    ''' One entry per tab; Type is a TabID value (1 editor, 2 terminal) and TypePtr the index into
    ''' the matching window array.
    ''' </summary>
    Friend TabType() As TAB_DATA
    Public Structure TAB_DATA
        Dim Type As Integer
        Dim TypePtr As Integer
    End Structure
    ''' <summary>
    ''' Indexed by document number; iActiveDoc selects the entry used by drGet_File, SetupDialog and
    ''' ftFindNextField.
    ''' </summary>
    Friend Doc_Win() As VELLENO_WINDOW
    Friend iSideBar As Integer
    Friend iDoc_Ct As Integer
    Friend iDoc_Num As Integer
    ''' <summary>
    ''' Also indexes CTLe, bPgmming and bGlobal, so those arrays must be at least this large.
    ''' </summary>
    Friend iActiveDoc As Integer
    Friend bFileLoading As Boolean
    Friend strDocFileName As String
    Friend CTLe() As userctlEditor
    Friend strSaveOpenFileName As String
    'VELLENO Window data
    Public Structure VELLENO_WINDOW
        Dim State As Integer
        Dim Tab As Integer
        ''' <summary>
        ''' The document's file name; drGet_File stores a chosen save name here for iDest 5 and
        ''' SetupDialog shows it again.
        ''' </summary>
        Dim Name As String
        Dim Pgm As Integer
        ''' <summary>
        ''' 1, 2 or 3 picks the .ixt, .axt or .mxt filter in SetupDialog; other values keep the .ixt
        ''' default.
        ''' </summary>
        Dim Device As Integer
        Dim LMD_Device As Integer
        ''' <summary>
        ''' WatchCt counts the entries in WatchList.
        ''' </summary>
        Dim WatchList() As WATCH
        Dim WatchCt As Integer
        Dim Changed As Boolean
        Dim NewDoc As Boolean
    End Structure
    Friend fEE_Ratio As Single
    Friend bSlewing As Boolean
    ''' <summary>
    ''' Twelve models, numbered 0 to 11 in groups of three.
    ''' </summary>
    Public Enum LMD_DEVICE
        LMDCM42
        LMDCM57
        LMDCM85
        LMDOM42
        LMDOM57
        LMDOM85
        LMDCP42
        LMDCP57
        LMDCP85
        LMDOP42
        LMDOP57
        LMDOP85
    End Enum
    Friend strResponse As String
    Friend iHoming_Status As Integer
    Friend iHoming_Dir As Integer
    Friend lHome_Vel As Long
    Friend bFoundPos As Boolean
    ''' <summary>
    ''' MDMsgBox writes its arguments into these three fields right before it shows frmMDMsgBox.
    ''' </summary>
    Friend strTitle As String
    Friend strMessage As String
    Friend iMsgBoxStyle As MsgBoxStyle
    Friend lFirstBaud As Long
    Public Structure GETVAL
        Friend Value As Long
        Friend Fault As Integer
        Friend NewPtr As Integer
        Friend RightSide As Boolean
    End Structure
    ''' <summary>
    ''' A named value and its comment. UV_Value is text, so numbers such as label line numbers are
    ''' held as strings.
    ''' </summary>
    Public Structure USER_VAR
        Friend UV_Name As String
        Friend UV_Value As String
        Friend UV_Comment As String
    End Structure

    'Program upgrade data
    Public Structure RESULT
        Friend Field As FIELD
        Friend Fault As Boolean
        Friend NewPtr As Integer
    End Structure
    ''' <summary>
    ''' Field kinds returned by ftFindNextField, numbered 0 to 9 in this order.
    ''' </summary>
    Public Enum FieldType
        NDFND
        VAR
        WSPC
        SYM
        NUM
        CMNT
        TEXT
        SEP
        SEMI
        DONE
    End Enum
    ''' <summary>
    ''' The evaluator's names for the FieldType values that ftFindNextField returns. FT_DVF and
    ''' FT_KEYWORD are never produced.
    ''' </summary>
    Public Enum FIELD_TYPES
        FT_NONE = FieldType.NDFND
        FT_LABEL = FieldType.VAR
        FT_SYMBOL = FieldType.SYM
        FT_NUMBER = FieldType.NUM
        FT_COMMENT = FieldType.CMNT
        FT_DVF = 10
        FT_KEYWORD = 11
    End Enum
    ''' <summary>
    ''' TabType().Type values: 1 an editor tab, 2 a terminal tab.
    ''' </summary>
    Public Enum TabID
        eDocument = 1
        eCommunication = 2
    End Enum
    Public Enum WinType
        Terminal = TabID.eCommunication
    End Enum
    ''' <summary>
    ''' LMD_Device values 0 and 3, which lack input I1 (the same test frmPrint, frmConfigInput and
    ''' frmInpTrip write as the literals 0 and 3).
    ''' </summary>
    Public Enum LMDType
        lmdLDM0 = 0
        lmdLDM3 = 3
    End Enum
    Public Enum DEVICE
        FIVEESI = LMDType.lmdLDM0
        SCII = LMDType.lmdLDM3
    End Enum
    ''' <summary>
    ''' The open-loop models (LMD_DEVICE 3-5 and 9-11, which SelectButtons shows without encoder
    ''' and HMT): they have no closed-loop status bits.
    ''' </summary>
    Public Enum DEVICE_TYPES
        IM483 = LMD_DEVICE.LMDOM42
        IM483I = LMD_DEVICE.LMDOM57
        IM483AS = LMD_DEVICE.LMDOM85
        IM805 = LMD_DEVICE.LMDOP42
        IM805I = LMD_DEVICE.LMDOP57
        IM805AS = LMD_DEVICE.LMDOP85
    End Enum
    ''' <summary>
    ''' Result of ftFindNextField. Field is the text built for the field, Type a FieldType value,
    ''' and Len the number of source characters used up; Len can differ from Field.Length, since a
    ''' tab becomes several spaces.
    ''' </summary>
    Public Structure FIELD
        Friend Field As String
        Friend Type As Integer
        Friend Len As Integer
    End Structure
    ''' <summary>
    ''' Table is a TBLTYPE value and TblLoc the 1-based index in that table, or 0 when nothing
    ''' matched.
    ''' </summary>
    Public Structure FNDLBL
        Friend Table As Integer
        Friend TblLoc As Integer
    End Structure
    Friend CTLt() As userctlTerminal
    Friend bInitConn As Boolean
    'Variables defining the RS232 communications capture file.
    Friend strCAPT_FileName As String
    Friend iCapt_FileNum As Integer
    Friend bCapture_OK As Boolean
    Friend strCOMM_FileName As String
    Friend bParty As Boolean
    Public Structure COMM_SETTINGS
        Dim Tab As Integer
        Dim Name As String
        Dim Font As Font
        Dim Bold As Boolean
        Dim Italic As Boolean
        Dim TabSize As Integer
        Dim ForeColor As Color
        Dim BackColor As Color
        Dim AutoName As Boolean
        Dim Port As Integer
        Dim Settings As String
        Dim TranslateCR As Integer
        Dim CRTranslate As Integer
        Dim ControlHEX As Integer
        Dim NotCRLF As Integer
        Dim DisplayHEX As Integer
        Dim RTSActive As Boolean
        Dim DTRActive As Boolean
        Dim CharDelay As Long
        Dim LineDelay As Long
        Dim TCP_LineDelay As Long
        Dim Device As Integer
        Dim CANEnabled As Boolean
        Dim TCPIPEnabled As Boolean
        Dim NICIPAddress As String
        Dim IPAddress As String
        Dim FKey_En As Boolean
        Dim FuncGrp As Integer
        Dim FuncGrpCt As Integer
        Dim Changed As Boolean
    End Structure
    Friend strTerminator As String
    Friend strCr As String
    Friend bTimer_OK As Boolean
    Friend CommSettings As COMM_SETTINGS

    Public Enum BPSTATE    'Define breakpoint states.
        BP_NOTDEFD
        BP_INACTIVE
        BP_ACTIVE
    End Enum
    Public Structure BREAKPOINT
        Public Line As Integer
        Public State As BPSTATE
    End Structure

    Friend iApplyTo As Integer
    Friend iSelected_Func As Integer
    Friend iFunc_Index As Integer
    Friend bFuncAbort As Boolean
    Friend lFuncOrigin As Long
    'The INI file functions GetPrivateProfileInt, GetPrivateProfileString, WritePrivateProfileString and
    'WritePrivateProfileSection come from the kernel32 stand-in (stubs/005-kernel32ini).
    'Maximum number of command line arguments.
    Friend Const MAX_ARGS As Integer = 4
    ''' <summary>
    ''' Receives the name chosen through drGet_File with iDest 3.
    ''' </summary>
    Friend strPref_FileName As String
    'Upgrade file variables.
    Friend strVer As String
    ''' <summary>
    ''' Receives the name chosen through drGet_File with iDest 4, once the name passes its check.
    ''' </summary>
    Friend strUpgd_File As String
    Friend bCAN_Upgd As Boolean
    Friend bShowBaudChange As Boolean
    Friend strType As String
    'Program file download/upload variables.
    Friend bUpLd As Boolean
    Friend bUpDnLd_Cancel As Boolean
    Friend iUpDn_Vars As Integer
    Friend bPrograms As Boolean
    'INI file variables.
    Friend strIniFileName As String
    ''' <summary>
    ''' Set by GetCommandLineSettings: a default name inside strStart_Dir, or the name given on the
    ''' command line.
    ''' </summary>
    Friend strINI_FileName As String
    Friend iINI_FileNum As Integer
    Friend strSecName As String
    Friend strINIVersion As String
    Friend lINI_Count As Long
    Friend INI_Array() As String
    'Program window size, location.
    Friend lCyriRioPgmmr_Left As Long
    Friend lCyriRioPgmmr_Top As Long
    Friend lCyriRioPgmmr_Width As Long
    Friend lCyriRioPgmmr_Height As Long
    Friend iCyriRioPgmmr_Full_Name As Integer
    Friend iCyriRioPgmmr_Use_FileName As Integer
    Friend iCyriRioPgmmr_Rem_FileHistory As Integer
    Friend iCyriRioPgmmr_Max_FileHistory As Integer
    Friend iCyriRioPgmmr_ShowAS As Integer
    'File history variables.
    Friend strFile_History() As String
    Friend iFile_History_Ct As Integer
    'The setup process changed something saved in preference file.
    Friend bGeneralChanged As Boolean
    Friend strNewFind As String
    Friend strFind() As String
    Friend iFindCt As Integer
    Friend strNewReplace As String
    Friend strReplace() As String
    Friend iReplaceCt As Integer
    Friend bReplace As Boolean
    Friend bFindNxt As Boolean
    ''' <summary>
    ''' A watched name and its value; EditWin holds a window number.
    ''' </summary>
    Public Structure WATCH
        Dim Name As String
        Dim Value As String
        Dim EditWin As Integer
    End Structure
    Friend strNewWatch As String
    Friend wWatchEdit As WATCH
    Friend iNewDir As Integer
    Friend iDIR As Integer
    Friend lCurPos As Double
    Friend lCurVel As Double
    Friend fCurTime As Single
    Friend MotTmrCtr As Long
    Friend MotTmrMaxCt As Long
    Friend bReport As Boolean
    Public Structure VELLENO_FUNC_KEY
        Dim Caption As String
        Dim Data As String
    End Structure
    Public Structure VELLENO_FUNC_REPEAT
        Dim RepeatNum As Integer
        Dim Repeat As Boolean
        Dim RepeatCt() As Long
    End Structure
    Public Structure VELLENO_FONT
        Dim Font As String
        Dim Size As Single
        Dim Bold As Boolean
        Dim Italic As Boolean
    End Structure
    ''' <summary>
    ''' Settings of one terminal window, including its link, translation and delay options, function
    ''' keys and their repeat data.
    ''' </summary>
    Public Structure VELLENO_ANSI_WINDOW
        Dim Window As VELLENO_WINDOW
        Dim Tab As Integer
        Dim Font As VELLENO_FONT
        Dim TabSize As Integer
        Dim ForeColor As Integer
        Dim BackColor As Integer
        Dim AutoName As Boolean
        Dim Rows As Integer
        Dim Columns As Integer
        Dim ScrollRows As Long
        Dim BlockCursor As Integer
        Dim Port As Integer
        Dim Connected As Boolean
        Dim Settings As String
        Dim TranslateCR As Integer
        Dim CRTranslate As Integer
        Dim ControlHEX As Integer
        Dim NotCRLF As Integer
        Dim DisplayHEX As Integer
        Dim RTSActive As Boolean
        Dim DTRActive As Boolean
        Dim CharMode As Integer
        Dim CharDelay As Long
        Dim LineDelay As Long
        Dim TCP_LineDelay As Long
        Dim Device As Integer
        Dim CANEnabled As Boolean
        Dim TCPIPEnabled As Boolean
        Dim NICIPAddress As String
        Dim IPAddress As String
        Dim FKey_En As Boolean
        Dim FButtons As Integer
        Dim FuncGrp As Integer
        Dim FuncGrpCt As Integer
        Dim FuncGrpName() As String
        Dim FuncKey() As VELLENO_FUNC_KEY
        Dim FuncRepeat As VELLENO_FUNC_REPEAT
        Dim Time As Long
    End Structure
    Friend ANSI_Win() As VELLENO_ANSI_WINDOW
    Friend iComm_Ct As Integer
    ''' <summary>
    ''' Index of the active terminal in ANSI_Win; SetupDialog and MakeLoad_Cmd read that terminal's
    ''' Device.
    ''' </summary>
    Friend iActiveCom As Integer

    ''' <summary>
    ''' A logged error; Set_USER_Error fills ErLog entries through fields of these names.
    ''' </summary>
    Public Structure ERROR_LOG
        Dim Er As Integer
        Dim ErrCode As String
        Dim ErrLine As Integer
        Dim ErrMsg As String
    End Structure

    ''' <summary>
    ''' Must run before settings are read: it sets the version strings, the preferences folder
    ''' (created if missing) and strINI_FileName, then applies the command-line switches. bSetup is
    ''' False while it runs and True at the end.
    ''' </summary>
    Friend Sub GetCommandLineSettings()
        'Declare variables used in process.
        On Error Resume Next
        Dim myFileInfo As FileInfo
        Dim i As Int16
        Dim iNumArgs As Int16

        'Set setting up flag false.
        bSetup = False
        strVersion = My.Application.Info.Version.Major.ToString & "." & Format(My.Application.Info.Version.Minor, "0") & "." & Format(My.Application.Info.Version.Revision, "0")
        ' The text before the last dot converted to a Single, e.g. "2.5.7" gives "2.5" and 2.5.
        sVersion = Mid(strVersion, 1, InStrRev(strVersion, ".") - 1)
        'Set Executing directory.
        strApp_Dir = My.Application.Info.DirectoryPath
        strStart_Dir = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
        ' Shows any error raised so far, then goes on with whatever strStart_Dir holds.
        If Err.Number > 0 Then
            MsgBox(Err.Description, MsgBoxStyle.OkOnly, "error")
        End If
        ' Preferences live in a fixed subfolder of the user's application-data folder, made on
        ' first run.
        strStart_Dir = Path.Combine(strStart_Dir, "Example Motion", "Motion Control Programmer")
        If Not My.Computer.FileSystem.DirectoryExists(strStart_Dir) Then
            My.Computer.FileSystem.CreateDirectory(strStart_Dir)
        End If
        bFactory = False
        With My.Application
            iNumArgs = .CommandLineArgs.Count
            ' Default INI name; an argument that is not a known switch replaces it below.
            strINI_FileName = Path.Combine(strStart_Dir, "MDrivPgmmr.ltm")
            If iNumArgs > 0 Then
                For i = 0 To iNumArgs - 1   ' process args
                    ' Switches are matched as whole arguments. Anything else, including an unknown
                    ' switch, is taken as an INI file name, and a later name replaces an earlier
                    ' one.
                    Select Case .CommandLineArgs(i)     ' a command line option ?
                        Case "-c"
                            bCAN_Enabled = True
                        Case "-d"
                            bDebug = True
                        Case "-f"
                            bFactory = True
                        Case "-s"
                            bSPI_Enabled = True
                        Case Else
                            ' A relative name is taken inside the app-data folder. A rooted one is
                            ' a full path and its folder becomes strStart_Dir.
                            If Not Path.IsPathRooted(.CommandLineArgs(i)) Then 'appdata
                                strINI_FileName = Path.Combine(strStart_Dir, .CommandLineArgs(i))
                            Else
                                strINI_FileName = .CommandLineArgs(i)
                                ' For a full path the file's own folder becomes strStart_Dir, so
                                ' later dialogs open there through SetupDialog.
                                myFileInfo = My.Computer.FileSystem.GetFileInfo(strINI_FileName)
                                strStart_Dir = myFileInfo.DirectoryName
                            End If
                    End Select
                Next
            End If
        End With
        ' Marks start-up settings as done.
        bSetup = True
        On Error GoTo 0
    End Sub
    ''' <summary>
    ''' Shows the save dialog when iMode is SAVE_FILE, otherwise the open dialog. The chosen name
    ''' goes into the variable picked by iDest: 1 capture, 2 comm, 3 preferences, 4 upgrade, 5
    ''' active document, 6 new file, 7 source/destination. Returns Yes when a name was stored, No
    ''' when an upgrade file is rejected, and Cancel otherwise, including for a cancelled dialog,
    ''' iDest 0 and an empty name.
    ''' </summary>
    Friend Function drGet_File(ByVal iMode As Integer, ByVal iDest As Integer, ByVal strFileName As String) As DialogResult
        Dim drShow As DialogResult
        Dim retDialogresult As DialogResult = DialogResult.Cancel
        ' Late-bound so the same code drives either dialog; ShowDialog and FileName are resolved
        ' at run time.
        Dim Dialog As Object
        Dim myFileInfo As FileInfo
        With frmCyriRioProgrammer
            If iMode = SAVE_FILE Then
                SetupDialog(.sfdEditor, iDest, strFileName)
                Dialog = .sfdEditor
                drShow = Dialog.showdialog
            Else
                SetupDialog(.ofdEditor, iDest, strFileName)
                Dialog = .ofdEditor
                drShow = Dialog.showdialog
            End If
        End With
        With Dialog
            ' And evaluates both sides; only OK with a name set goes on, so a cancelled dialog
            ' keeps the Cancel result.
            If Not IsNothing(.FileName) And drShow = DialogResult.OK Then
                If .filename.length > 0 Then
                    ' The open dialog needs an existing file, while a save may name a new one.
                    If File.Exists(.filename) Or iMode = SAVE_FILE Then
                        myFileInfo = My.Computer.FileSystem.GetFileInfo(.FileName)
                        ' The chosen folder becomes the start folder for the next dialog, even
                        ' when the name is not stored below.
                        strStart_Dir = myFileInfo.DirectoryName
                        ' iDest 0 stores nothing and leaves the result at Cancel.
                        If iDest <> 0 Then
                            If Len(.FileName) > 0 Then
                                retDialogresult = DialogResult.Yes
                                Select Case iDest
                                    Case 7
                                        strSrcDestFile = .FileName
                                    Case 5
                                        Doc_Win(iActiveDoc).Name = .FileName
                                    Case 6
                                        strNewFileName = .FileName
                                    Case 2    'Communication file variable.
                                        strCOMM_FileName = .FileName
                                    Case 1    'Capture file variable.
                                        strCAPT_FileName = .FileName
                                    Case 4    'Upgrade file variable.
                                        If bFactory Then
                                            strUpgd_File = .FileName
                                        Else
                                            ' Outside factory mode an upgrade file must start with
                                            ' "LMDxM" and have the extension ".SEM", e.g.
                                            ' "LMDxM_2.SEM" is stored while "Upgrade.SEM" gives No
                                            ' and leaves strUpgd_File as it was.
                                            If Mid(myFileInfo.Name, 1, 5) = "LMDxM" And myFileInfo.Extension = ".SEM" Then
                                                strUpgd_File = .FileName
                                            Else
                                                retDialogresult = DialogResult.No
                                            End If
                                        End If
                                    Case 3    'Preference file variable.
                                        strPref_FileName = .FileName
                                    ' Any iDest outside 1 to 7 lands in strSaveOpenFileName.
                                    Case Else
                                        strSaveOpenFileName = .filename
                                End Select
                            Else
                                retDialogresult = DialogResult.No
                            End If
                        End If
                    End If
                End If
            End If
        End With
        ' Yes tells the caller that a name was stored in the variable picked by iDest.
        Return retDialogresult

    End Function

    ''' <summary>
    ''' Prepares the shared dialog for iDest. Every call first resets title, default extension, file
    ''' name, filter index, start folder and the full filter list, so choices left by the previous
    ''' use (such as the narrower upgrade or preference filters) don't carry over; the iDest case
    ''' then overrides some of them.
    ''' </summary>
    Friend Sub SetupDialog(ByRef Dialog As Object, ByVal iDest As Integer, ByVal strFileName As String)
        With Dialog
            .Title = "Select Program File"
            .DefaultExt = ".ixt"
            ' The caller's name stays only for iDest 4 and values with no case; every other case
            ' replaces it with its own stored name.
            .filename = strFileName
            .FilterIndex = 1
            .initialdirectory = strStart_Dir
            ' FilterIndex counts these entries from 1: 1 ixt, 2 mxt, 3 axt, 4 ast, 5 all program
            ' files, 6 txt, 7 all files.
            .Filter = "LMD Files(*.ixt)|*.ixt|CyriRio Files(*.mxt)|*.mxt|ASDrive Files(*.axt)|*.axt|MAMs Files(*.ast)|*.ast|All Program Files (*.ixt;*.mxt;*.axt;*.ast)|*.ixt;*.mxt;*.axt;*.ast;*.lxt|Text Files (*.txt)|*.txt|All Files (*.*)|*.*"
            Select Case iDest
                Case 1    'Capture file variable.
                    .FileName = strCAPT_FileName
                    .Title = "Select Capture File"
                    .DefaultExt = ".txt"
                    ' Index 6 is the text-file entry.
                    .FilterIndex = 6
                Case 7
                    .FileName = strSrcDestFile
                    .DefaultExt = ".ixt"
                    .FilterIndex = 1
                Case 5
                    .FileName = Doc_Win(iActiveDoc).Name
                    ' Follows the active document's device: 3 gives .mxt, 2 gives .axt, 1 gives
                    ' .ixt; other values keep the defaults set above.
                    Select Case Doc_Win(iActiveDoc).Device
                        Case 3
                            .DefaultExt = ".mxt"
                            .FilterIndex = 2
                        Case 2
                            .DefaultExt = ".axt"
                            .FilterIndex = 3
                        Case 1
                            .DefaultExt = ".ixt"
                            .FilterIndex = 1
                    End Select
                Case 6
                    .FileName = ""
                    ' A new file follows the active terminal's device instead, and starts with an
                    ' empty name.
                    Select Case ANSI_Win(iActiveCom).Device
                        Case 3
                            .DefaultExt = ".mxt"
                            .FilterIndex = 2
                        Case 2
                            .DefaultExt = ".axt"
                            .FilterIndex = 3
                        Case 1
                            .DefaultExt = ".ixt"
                            .FilterIndex = 1
                    End Select
                Case 2
                    .FileName = strCOMM_FileName
                    Select Case ANSI_Win(iActiveCom).Device
                        Case 3
                            .FileName = strCOMM_FileName
                            .FilterIndex = 2
                        Case 2
                            .FileName = strCOMM_FileName
                            .FilterIndex = 3

                        Case 1
                            .DefaultExt = ".ixt"
                            .FilterIndex = 1
                    End Select
                ' The title names the device type, and the filter list is replaced, so FilterIndex
                ' 1 now picks the upgrade entry.
                Case 4 'Upgrade file variable.
                    Select Case ANSI_Win(iActiveCom).Device
                        Case 3
                            .Title = "Select CyriRio Upgrade File"
                        Case 2
                            .Title = "Select ASDrive Upgrade File"
                        Case Else
                            .Title = "Select LMDxM Upgrade File"
                    End Select
                    .DefaultExt = ".sem"
                    ' Factory mode lists four upgrade extensions.
                    If bFactory Then
                        .Filter = "UPGRADE Files (*.sem;*.velleno;*.hex;*.mot)|*.sem;*.velleno;*.hex;*.mot"
                    Else
                        ' Device 1 sees only .sem files; every other device sees only .velleno
                        ' files.
                        Select Case ANSI_Win(iActiveCom).Device
                            Case 1
                                .filter = "UPGRADE Files (*.sem)|*.sem"
                            Case Else
                                .Filter = "UPGRADE Files (*.velleno)|*.velleno"
                        End Select
                    End If
                ' Preferences use their own filter list and default extension.
                Case 3 'Preference file variable.
                    .FileName = strPref_FileName
                    .Title = "Select LMDrive Preferences File"
                    .DefaultExt = ".ltm"
                    .Filter = "Preference Files (*.ltm;*.ini)|*.ltm;*.ini|All Files (*.*)|*.*"
            End Select

        End With
    End Sub
    ''' <summary>
    ''' Asks whether to save document iDocPtr when it has unsaved changes, and saves it as plain
    ''' text on Yes; No does nothing.
    ''' </summary>
    Friend Sub QuerySaveEdit(ByVal iDocPtr As Integer, ByVal strFileName As String)
        ' Failures in the dialog or the save are not raised to the caller.
        On Error Resume Next
        'Check to see if an editor file is open and changed.
        If Doc_Win(iDocPtr).Changed Then
            'If changes have occured, query the user if they want to save those changes.
            Select Case MDMsgBox("Save changes to Document?", _
                MsgBoxStyle.YesNo Or MsgBoxStyle.Question, _
                "Document Changed")
                'If the user opts to save, determine if the file exists and if so save as.
                Case MsgBoxResult.Yes
                    ' An existing file is first renamed to .bak by Backup_File, so the old
                    ' contents survive even if the new save fails.
                    If File.Exists(strFileName) Then
                        Backup_File(strFileName)
                        ' PlainText writes only the characters; colors and fonts in the editor are
                        ' not stored.
                        CTLe(iDocPtr).rtbEditor.SaveFile(strFileName, RichTextBoxStreamType.PlainText)
                    Else
                        'Display save file dialog. It stores the chosen name in the active document.
                        If drGet_File(1, 5, strFileName) = DialogResult.Yes Then
                            ' drGet_File is called in save mode (1) for the active document (5),
                            ' so a new name is allowed.
                            CTLe(iDocPtr).rtbEditor.SaveFile(Doc_Win(iActiveDoc).Name, RichTextBoxStreamType.PlainText)
                        End If
                    End If
            End Select
        End If
        On Error GoTo 0
    End Sub
    ''' <summary>
    ''' Keeps the previous version of a file by renaming it, not copying it; after the call strFile
    ''' no longer exists until the caller writes it again, as QuerySaveEdit does straight away.
    ''' </summary>
    Friend Sub Backup_File(ByRef strFile As String)
        'Purpose:   Copy file to a file name with a bak extension.
        'Inputs:    strFile.           Name of file we want to save copy of.
        Dim strBak As String
        Dim i As Int16

        ' Rename and delete failures are not raised.
        On Error Resume Next
        ' Empty names and missing files leave everything as it is.
        If strFile.Length > 0 Then
            'Does the file exist?
            If File.Exists(strFile) Then
                'Does the file have a period (determined existence of extension)?
                If InStr(1, strFile, ".") > 0 Then
                    'If so, step through name from the end backwards.
                    For i = strFile.Length To 1 Step -1
                        'Wild search for period.
                        If InStr(i, strFile, ".") > 0 Then
                            'Expand file name to include a bak extension.
                            strBak = Mid(strFile, 1, i) & "bak"
                            ' The loop above stops at the first i, going backwards, where a dot
                            ' lies at or after i, which is the position of the last dot; the name
                            ' is kept through that dot and "bak" appended, e.g. "C:\prog\test.ixt"
                            ' becomes "C:\prog\test.bak". An older backup is deleted first so the
                            ' rename has a free target.
                            If File.Exists(strBak) Then Kill(strBak)
                            'Rename file.
                            Rename(strFile, strBak)
                            Exit Sub
                        End If
                    Next
                Else
                    ' A name with no dot gets ".bak" appended.
                    Rename(strFile, strFile & ".bak")
                End If
            End If
        End If
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Sets factory defaults for the motion values and every I/O port, clears all port states, and
    ''' then copies the motion defaults into the Current values.
    ''' </summary>
    Friend Sub InitSettings()
        'Initialize global motion settings.
        GlobalAccel.MO_Value = 1000000
        GlobalAccel.MO_Comment = ""
        GlobalDecel.MO_Value = 1000000
        GlobalDecel.MO_Comment = ""
        GlobalVI.MO_Value = 1000
        GlobalVI.MO_Comment = ""
        GlobalVM.MO_Value = 768000
        GlobalVM.MO_Comment = ""
        GlobalMsel.MO_Value = 256
        GlobalMsel.MO_Comment = ""
        GlobalRC.MO_Value = 25
        GlobalRC.MO_Comment = ""
        GlobalHC.MO_Value = 5
        GlobalHC.MO_Comment = ""
        'Initialize global I/O ports.
        'I1
        GlobalI1.IO_Type = USERIN
        ' Digital inputs default to user inputs, high-active.
        GlobalI1.IO_Active = HIACTV
        GlobalI1.IO_Comment = ""
        'I2
        GlobalI2.IO_Type = USERIN
        GlobalI2.IO_Active = HIACTV
        GlobalI2.IO_Comment = ""
        'I3
        GlobalI3.IO_Type = USERIN
        GlobalI3.IO_Active = HIACTV
        GlobalI3.IO_Comment = ""
        'I4
        GlobalI4.IO_Type = USERIN
        GlobalI4.IO_Active = HIACTV
        GlobalI4.IO_Comment = ""
        'I1
        StateI1.IO_Chgd = False
        StateI1.IO_State = False
        'I2
        StateI2.IO_Chgd = False
        StateI2.IO_State = False
        'I3
        StateI3.IO_Chgd = False
        StateI3.IO_State = False
        'I4
        StateI4.IO_Chgd = False
        StateI4.IO_State = False

        'O1
        GlobalO1.IO_Type = USEROT
        GlobalO1.IO_Active = HIACTV
        GlobalO1.IO_Comment = ""
        'O2
        GlobalO2.IO_Type = USEROT
        GlobalO2.IO_Active = HIACTV
        GlobalO2.IO_Comment = ""
        'O3
        GlobalO3.IO_Type = USEROT
        GlobalO3.IO_Active = HIACTV
        GlobalO3.IO_Comment = ""
        'O1
        StateO1.IO_Chgd = False
        StateO1.IO_State = False
        'O2
        StateO2.IO_Chgd = False
        StateO2.IO_State = False
        'O3
        StateO3.IO_Chgd = False
        StateO3.IO_State = False

        'I5
        GlobalI5.IO_Type = ADC_V
        GlobalI5.IO_Active = VOLTS5
        GlobalI5.IO_Comment = ""
        'EI
        GlobalEI.IO_Type = USERIN
        GlobalEI.IO_Active = HIACTV
        GlobalEI.IO_Comment = ""

        ' These copies must follow the Global assignments above. MOTION_VAR is a structure, so
        ' each assignment copies value and comment, and a later change to a Current value leaves
        ' its Global untouched.
        CurrentAccel = GlobalAccel
        CurrentDecel = GlobalDecel
        CurrentHC = GlobalHC
        CurrentRC = GlobalRC
        CurrentMsel = GlobalMsel
        CurrentVI = GlobalVI
        CurrentVM = GlobalVM
    End Sub
    ''' <summary>
    ''' Only ILOWCOST loads tables. For any other iPgm the result is False and IRWVars, IECs and
    ''' ITYPs stay as they are. A missing or empty table file makes the result True.
    ''' </summary>
    Friend Function bSet_EditorSettings(ByVal iPgm As Integer) As Boolean
        ' Any error jumps to L0, which sets the result to True and resumes at the next statement,
        ' so one failing table does not stop the others from loading.
        On Error GoTo L0
        Dim iRet As Integer

        Select Case iPgm
            Case ILOWCOST       'If motor is an MDxM
                bSet_EditorSettings = False
                ' Tables are read from the program's own folder, not from the preferences folder.
                ' The result starts False and each step can only set it True, so it ends False
                ' only when all three files exist and each loader returns a nonzero count.
                If My.Computer.FileSystem.FileExists(Path.Combine(strApp_Dir, "ILOWCOST_ALL.rw")) Then
                    ' iRet counts the rows read; 0 means an empty file.
                    iRet = iLoad_RWs(Path.Combine(strApp_Dir, "ILOWCOST_ALL.rw"), IRWVars)
                    If iRet = 0 Then
                        bSet_EditorSettings = True
                    End If
                Else
                    bSet_EditorSettings = True
                End If
                If My.Computer.FileSystem.FileExists(Path.Combine(strApp_Dir, "ILOWCOST_ECs.txt")) Then
                    ' Same pattern for the error-code table.
                    iRet = iLoad_ECs(Path.Combine(strApp_Dir, "ILOWCOST_ECs.txt"), IECs)
                    If iRet = 0 Then
                        bSet_EditorSettings = True
                    End If
                Else
                    bSet_EditorSettings = True
                End If
                If My.Computer.FileSystem.FileExists(Path.Combine(strApp_Dir, "ILOWCOST_IOTYPs.txt")) Then
                    ' Same pattern for the I/O type names, loaded into the fixed-size ITYPs.
                    iRet = iLoad_TYPs(Path.Combine(strApp_Dir, "ILOWCOST_IOTYPs.txt"), ITYPs)
                    If iRet = 0 Then
                        bSet_EditorSettings = True
                    End If
                Else
                    bSet_EditorSettings = True
                End If
        End Select
        On Error GoTo 0
        Exit Function
L0:
        ' An error in a loader, such as a CSV row with too few columns, counts as a failed load.
        bSet_EditorSettings = True
        Resume Next
    End Function

    ''' <summary>
    ''' Reads one field of strC starting at the 1-based position iStrt and returns its text, kind
    ''' and the count of characters consumed; the caller advances by Len. For any iStrt up to
    ''' strC.Length, Len is at least 1, because the first character is always counted and a field is
    ''' only cut short once it has a type, so a caller loop always moves on. Past the end, Len is 0
    ''' and the type NDFND.
    ''' </summary>
    Friend Function ftFindNextField(ByRef strC As String, ByVal iStrt As Integer) As FIELD
        Dim strChr As String
        Dim j As Integer
        Dim bComment As Boolean = False
        Dim strTest As String
        ' A field starts with no type; the first character decides it, later characters either
        ' extend it or end it.
        ftFindNextField.Field = ""
        ftFindNextField.Type = FieldType.NDFND
        ftFindNextField.Len = 0
        ' Each character is counted in Len as it is reached; the branches below take one back when
        ' a character has to stay for the next call.
        For j = iStrt To strC.Length
            strChr = Mid(strC, j, 1)
            ' A character matched by no case below is counted in Len but not added to Field, and
            ' it does not end the field.
            ftFindNextField.Len = ftFindNextField.Len + 1
            ' A line break alone is a DONE field of one character; after other text it ends the
            ' field without being consumed.
            If strChr = Chr(13) Or strChr = Chr(10) Then
                If ftFindNextField.Type = FieldType.NDFND Then
                    ftFindNextField.Field = strChr
                    ftFindNextField.Type = FieldType.DONE
                Else
                    ' Leaves the line break for the next call.
                    ftFindNextField.Len = ftFindNextField.Len - 1
                End If
                Exit For
            ElseIf strChr = "'" And Not bComment Then
                If ftFindNextField.Type = FieldType.NDFND Then
                    ' A comment takes everything from the apostrophe to the end of strC, line
                    ' breaks included, and Len covers all of it, so the caller's loop ends. Inside
                    ' a quoted string bComment is True, so an apostrophe there is plain text.
                    ftFindNextField.Field = Mid(strC, j)
                    ftFindNextField.Type = FieldType.CMNT
                    ftFindNextField.Len = ftFindNextField.Field.Length
                    Exit For
                Else
                    ' The apostrophe ends the field before it and stays for the next call.
                    ftFindNextField.Len = ftFindNextField.Len - 1
                    Exit For
                End If
            Else
                'Default to a quoted string.
                If ftFindNextField.Type = FieldType.TEXT Then
                    ' Inside quotes every character is kept as typed. A doubled quote stays in the
                    ' text: for "a""b" (six characters) Field is all six and Len is 6. A string
                    ' with no closing quote runs to a line break or to the end of strC.
                    ftFindNextField.Field = ftFindNextField.Field & strChr
                    If strChr = Chr(34) Then
                        'If the next character is not another quotation mark, end field detection.
                        If Mid(strC, j + 1, 1) <> Chr(34) Then
                            Exit For
                        Else
                            'Otherwise, advance the pointer to the next character after the quotation mark.
                            j = j + 1
                            'Extend the length by one to account for the quotation mark (not in the substring).
                            ftFindNextField.Len = ftFindNextField.Len + 1
                            'Paste the quotation mark into the comment string.
                            ftFindNextField.Field = ftFindNextField.Field & Chr(34)
                        End If
                    End If
                Else
                    ' Letters are matched in upper case, so lower-case letters also fall in the
                    ' "A" To "Z" case.
                    strTest = strChr.ToUpper
                    Select Case strTest
                        Case vbTab
                            If ftFindNextField.Type = FieldType.NDFND Or ftFindNextField.Type = FieldType.WSPC Then
                                ' A tab adds Doc_Win(iActiveDoc).Tab spaces to Field but counts as
                                ' one character: with Tab 4, two tabs before "X" give eight spaces
                                ' and Len 2.
                                ftFindNextField.Field = ftFindNextField.Field & Space(Doc_Win(iActiveDoc).Tab)
                                ftFindNextField.Type = FieldType.WSPC
                            Else
                                ' At this point Len equals j - iStrt + 1, so setting it to j -
                                ' iStrt leaves the current character for the next call.
                                ftFindNextField.Len = j - iStrt
                                Exit For
                            End If
                        Case ","
                            If ftFindNextField.Type = FieldType.NDFND Then
                                ftFindNextField.Field = strChr
                                ftFindNextField.Type = FieldType.SEP
                            Else
                                ftFindNextField.Len = j - iStrt
                                Exit For
                            End If
                        Case ";"
                            If ftFindNextField.Type = FieldType.NDFND Then
                                ftFindNextField.Field = strChr
                                ftFindNextField.Type = FieldType.SEMI
                            Else
                                ftFindNextField.Len = j - iStrt
                                Exit For
                            End If
                        Case " "
                            If ftFindNextField.Type = FieldType.NDFND Or ftFindNextField.Type = FieldType.WSPC Then
                                ftFindNextField.Field = ftFindNextField.Field & strChr
                                ftFindNextField.Type = FieldType.WSPC
                            Else
                                ftFindNextField.Len = j - iStrt
                                Exit For
                            End If
                        ' Names start with a letter or a parenthesis; the first character is
                        ' upper-cased and later letters lower-cased, so "ma" or "MA" comes back as
                        ' "Ma". Digits may follow inside a name.
                        Case "(", ")", "A" To "Z"
                            If ftFindNextField.Type = FieldType.NDFND Then
                                ftFindNextField.Field = ftFindNextField.Field & strChr.ToUpper
                                ftFindNextField.Type = FieldType.VAR
                            ElseIf ftFindNextField.Type = FieldType.VAR Then
                                ftFindNextField.Field = ftFindNextField.Field & strChr.ToLower
                            Else
                                ftFindNextField.Len = j - iStrt
                                Exit For
                            End If
                        ' Digits start a number or extend a name or number; a letter after digits
                        ' starts a new field, so "12ab" gives NUM "12" with Len 2.
                        Case "0" To "9"
                            If ftFindNextField.Type = FieldType.NDFND Then
                                ftFindNextField.Field = ftFindNextField.Field & strChr
                                ftFindNextField.Type = FieldType.NUM
                            ElseIf ftFindNextField.Type = FieldType.VAR Then
                                ftFindNextField.Field = ftFindNextField.Field & strChr
                            ElseIf ftFindNextField.Type = FieldType.NUM Then
                                ftFindNextField.Field = ftFindNextField.Field & strChr
                            Else
                                ftFindNextField.Len = j - iStrt
                                Exit For
                            End If
                        ' Operator characters run together into one field, e.g. "<=" is a single
                        ' SYM.
                        Case "+", "-", "*", "/", "<", "=", ">", "!", "^", "&", "|"
                            If ftFindNextField.Type = FieldType.NDFND Then
                                ftFindNextField.Field = ftFindNextField.Field & strChr
                                ftFindNextField.Type = FieldType.SYM
                            ElseIf ftFindNextField.Type = FieldType.SYM Then
                                ftFindNextField.Field = ftFindNextField.Field & strChr
                            Else
                                ftFindNextField.Len = j - iStrt
                                Exit For
                            End If
                        Case Chr(34)
                            If ftFindNextField.Type = FieldType.NDFND Then
                                ftFindNextField.Type = FieldType.TEXT
                                ftFindNextField.Field = ftFindNextField.Field & strChr
                                ' bComment marks that the field is a quoted string, which turns
                                ' off the apostrophe test above.
                                bComment = True
                            Else
                                ftFindNextField.Len = j - iStrt
                                Exit For
                            End If
                    End Select
                End If

            End If
        Next
    End Function
    ''' <summary>
    ''' Writes command strC into the active editor at the caret, field by field in each field's
    ''' style, then appends comment strCom in comment style, records any label or variable the line
    ''' defines, adjusts the auto-indent level and optionally ends the line. bTerminate adds a line
    ''' feed and the next line's indent; bMoveCaret moves the caret to the end of the text. The
    ''' editor's Modified flag is the same afterwards as before.
    ''' </summary>
    Friend Sub MakeLoad_Cmd(ByVal strC As String, ByVal strCom As String, ByVal bTerminate As Boolean, ByVal bMoveCaret As Boolean)
        Dim FDLD As FIELD
        Dim iStrt As Integer
        Dim bProgEdited As Boolean = False
        Dim bLocalEdited As Boolean = False
        Dim bGlobalEdited As Boolean = False
        Dim bLineFeed As Boolean = False
        Dim bTabMinus As Boolean = False
        Dim bTabPlus As Boolean = False
        Dim bSaved As Boolean = False
        Dim bNoComment As Boolean
        Dim VAR As USER_VAR
        Dim FL As FNDLBL
        Dim iTab As Integer
        Dim yrtf As RichTextBoxEx
        Dim strLbl As String = ""
        Dim strRtn As String = ""
        Dim strVa As String = ""
        Dim strSu As String = ""

        'Does the command or its comment hold a line feed?
        If (InStr(1, strC, vbLf) Or InStr(1, strCom, vbLf)) <> 0 Then bLineFeed = True
        ' Records whether a comment was passed in, before the CMNT case below can clear strCom.
        If strCom.Length = 0 Then
            bNoComment = True
        Else
            bNoComment = False
        End If
        VAR.UV_Name = ""
        VAR.UV_Value = CStr(0)
        VAR.UV_Comment = ""
        strLbl = ""
        strRtn = ""
        strVa = ""
        strSu = ""
        ' Every insert below goes to the active document's editor at its current caret.
        yrtf = CTLe(iActiveDoc).rtbEditor
        ' Kept so the colored rewrite does not by itself mark the document as changed; it is
        ' restored at the end.
        bSaved = yrtf.Modified
        'Has command been completed (x5,6 for example).
        If strC.Length > 0 Then
            'Get first word.
            iStrt = 1
            ' Keywords are compared against the lower-cased field; strSu is the label name that
            ' triggers the power-up warning.
            strLbl = "lb"
            strRtn = "pg"
            strVa = "va"
            strSu = "su"
            ' ftFindNextField always consumes at least one character here, so the loop ends.
            Do While iStrt <= strC.Length
                FDLD = ftFindNextField(strC, iStrt)
                iStrt = iStrt + FDLD.Len
                With FDLD
                    Select Case .Type
                        Case FieldType.WSPC, FieldType.SEP
                            ' Whitespace, separators, unrecognised characters and line breaks take
                            ' the plain document style.
                            yrtf.SelectionColor = CTLe(iActiveDoc).DOCView.ForeColor
                            yrtf.SelectionBackColor = CTLe(iActiveDoc).DOCView.BackColor
                            yrtf.SetSelectionBold(CTLe(iActiveDoc).DOCView.Bold)
                            yrtf.SetSelectionItalic(CTLe(iActiveDoc).DOCView.Italic)
                        Case FieldType.NDFND
                            yrtf.SelectionColor = CTLe(iActiveDoc).DOCView.ForeColor
                            yrtf.SelectionBackColor = CTLe(iActiveDoc).DOCView.BackColor
                            yrtf.SetSelectionBold(CTLe(iActiveDoc).DOCView.Bold)
                            yrtf.SetSelectionItalic(CTLe(iActiveDoc).DOCView.Italic)
                        Case FieldType.DONE
                            yrtf.SelectionColor = CTLe(iActiveDoc).DOCView.ForeColor
                            yrtf.SelectionBackColor = CTLe(iActiveDoc).DOCView.BackColor
                            yrtf.SetSelectionBold(CTLe(iActiveDoc).DOCView.Bold)
                            yrtf.SetSelectionItalic(CTLe(iActiveDoc).DOCView.Italic)
                        Case FieldType.NUM
                            ' A number cancels a pending outdent. After "va" it becomes the
                            ' variable's value; after a label definition only the comment is
                            ' taken; after "pg" it turns programming on and asks for one more
                            ' indent level. So "pg 100" leaves the indent one TabSize deeper,
                            ' while a bare "pg" leaves it at 0.
                            If .Len > 0 Then
                                bTabMinus = False
                                If bLocalEdited Then
                                    VAR.UV_Value = .Field
                                    VAR.UV_Comment = strCom
                                ElseIf bGlobalEdited Then
                                    VAR.UV_Comment = strCom
                                ElseIf bProgEdited Then
                                    bPgmming(iActiveDoc) = True
                                    bGlobal(iActiveDoc) = False
                                    bTabPlus = True
                                End If
                                yrtf.SelectionColor = CTLe(iActiveDoc).DOCView.NumFGnd
                                yrtf.SelectionBackColor = CTLe(iActiveDoc).DOCView.NumBGnd
                                yrtf.SetSelectionBold(CTLe(iActiveDoc).DOCView.NumBold)
                                yrtf.SetSelectionItalic(CTLe(iActiveDoc).DOCView.NumItalic)
                            Else
                                yrtf.SelectionColor = CTLe(iActiveDoc).DOCView.ForeColor
                                yrtf.SelectionBackColor = CTLe(iActiveDoc).DOCView.BackColor
                                yrtf.SetSelectionBold(CTLe(iActiveDoc).DOCView.Bold)
                                yrtf.SetSelectionItalic(CTLe(iActiveDoc).DOCView.Italic)
                            End If
                        Case FieldType.SYM
                            If .Len > 0 Then
                                yrtf.SelectionColor = CTLe(iActiveDoc).DOCView.SymFGnd
                                yrtf.SelectionBackColor = CTLe(iActiveDoc).DOCView.SymBGnd
                                yrtf.SetSelectionBold(CTLe(iActiveDoc).DOCView.SymBold)
                                yrtf.SetSelectionItalic(CTLe(iActiveDoc).DOCView.SymItalic)
                            Else
                                yrtf.SelectionColor = CTLe(iActiveDoc).DOCView.ForeColor
                                yrtf.SelectionBackColor = CTLe(iActiveDoc).DOCView.BackColor
                                yrtf.SetSelectionBold(CTLe(iActiveDoc).DOCView.Bold)
                                yrtf.SetSelectionItalic(CTLe(iActiveDoc).DOCView.Italic)
                            End If
                        Case FieldType.TEXT
                            If .Len > 0 Then
                                yrtf.SelectionColor = CTLe(iActiveDoc).DOCView.TxtFGnd
                                yrtf.SelectionBackColor = CTLe(iActiveDoc).DOCView.TxtBGnd
                                yrtf.SetSelectionBold(CTLe(iActiveDoc).DOCView.TxtBold)
                                yrtf.SetSelectionItalic(CTLe(iActiveDoc).DOCView.TxtItalic)
                            Else
                                yrtf.SelectionColor = CTLe(iActiveDoc).DOCView.ForeColor
                                yrtf.SelectionBackColor = CTLe(iActiveDoc).DOCView.BackColor
                                yrtf.SetSelectionBold(CTLe(iActiveDoc).DOCView.Bold)
                                yrtf.SetSelectionItalic(CTLe(iActiveDoc).DOCView.Italic)
                            End If
                        Case FieldType.VAR
                            If .Len > 0 Then
                                ' A name bTestLabel rejects gets a light pink background and is
                                ' not looked up.
                                If bTestLabel(.Field) Then
                                    ' Searches every table, including reserved words, for the
                                    ' active terminal's device.
                                    FL = wFindLabel(.Field, True, DummyUV, ANSI_Win(iActiveCom).Device)
                                    Select Case FL.Table
                                        Case TBLTYPE.RSRVD_WD
                                            ' "lb" starts a label definition. With auto-indent and
                                            ' an indent deeper than one TabSize, one TabSize of
                                            ' characters before the caret is removed: with TabSize
                                            ' 4 and indent 8 the "lb" line sits at 4, and bTabPlus
                                            ' brings the following lines back to 8.
                                            If CStr(.Field.ToLower) = strLbl Then
                                                'If the label definition has just been added
                                                bGlobalEdited = True
                                                With CTLe(iActiveDoc)
                                                    If .DOCView.AIndnt Then
                                                        iTab = .DOCView.TabSize
                                                        If iTab > 0 And .iIndentLevel > .DOCView.TabSize Then
                                                            yrtf.SelectionStart = yrtf.SelectionStart - iTab
                                                            yrtf.SelectionLength = iTab
                                                            yrtf.SelectedText = ""
                                                            .iIndentLevel -= .DOCView.TabSize
                                                        End If
                                                    End If
                                                End With
                                                bTabPlus = True
                                            ElseIf CStr(.Field.ToLower) = strRtn Then
                                                'If the program return has just been added
                                                bProgEdited = True
                                                bPgmming(iActiveDoc) = False
                                                bGlobal(iActiveDoc) = False
                                                With CTLe(iActiveDoc)
                                                    If .DOCView.AIndnt Then
                                                        ' Counts the leading blanks of strC and deletes that
                                                        ' many characters just written before the caret, so
                                                        ' "pg" starts at column 1; the indent level restarts
                                                        ' at 0.
                                                        iTab = strC.Length - LTrim(strC).Length
                                                        If iTab > 0 Then yrtf.SelectionStart = yrtf.SelectionStart - iTab : yrtf.SelectionLength = iTab : yrtf.SelectedText = ""
                                                        .iIndentLevel = 0
                                                    End If
                                                End With
                                                bTabMinus = True
                                            ElseIf CStr(.Field.ToLower) = strVa Then
                                                'If a user variable has just been added
                                                bLocalEdited = True
                                                VAR.UV_Comment = strCom
                                            ElseIf CStr(.Field.ToLower) = "rt" Or CStr(.Field.ToLower) = "e" Or CStr(.Field.ToLower) = "br" Then
                                                'If end, program end, or interrupt, input & return labels, or xonly field typed in.
                                                bTabMinus = True
                                            End If
                                            ' Every reserved word, whether or not it changes state
                                            ' above, is shown in keyword style.
                                            yrtf.SelectionColor = CTLe(iActiveDoc).DOCView.KWdFGnd
                                            yrtf.SelectionBackColor = CTLe(iActiveDoc).DOCView.KWdBGnd
                                            yrtf.SetSelectionBold(CTLe(iActiveDoc).DOCView.KWdBold)
                                            yrtf.SetSelectionItalic(CTLe(iActiveDoc).DOCView.KWdItalic)
                                        Case TBLTYPE.PGM_LBL
                                            VAR.UV_Name = .Field
                                            ' The label's value is the 1-based editor line of
                                            ' the caret, as UpdateProgUV and Highlight_Line count.
                                            VAR.UV_Value = yrtf.GetLineFromCharIndex(yrtf.SelectionStart) + 1
                                            yrtf.SelectionColor = CTLe(iActiveDoc).DOCView.VarFGnd
                                            yrtf.SelectionBackColor = CTLe(iActiveDoc).DOCView.VarBGnd
                                            yrtf.SetSelectionBold(CTLe(iActiveDoc).DOCView.VarBold)
                                            yrtf.SetSelectionItalic(CTLe(iActiveDoc).DOCView.VarItalic)
                                        Case Else
                                            If FL.Table = TBLTYPE.NOT_FND Then
                                                If bGlobalEdited Or bLocalEdited Then
                                                    VAR.UV_Name = .Field
                                                    If bGlobalEdited Then
                                                        ' A new label not found in any table records the
                                                        ' current 1-based line as its address.
                                                        VAR.UV_Value = yrtf.GetLineFromCharIndex(yrtf.SelectionStart) + 1
                                                    End If
                                                End If
                                            End If
                                            yrtf.SelectionColor = CTLe(iActiveDoc).DOCView.VarFGnd
                                            yrtf.SelectionBackColor = CTLe(iActiveDoc).DOCView.VarBGnd
                                            yrtf.SetSelectionBold(CTLe(iActiveDoc).DOCView.VarBold)
                                            yrtf.SetSelectionItalic(CTLe(iActiveDoc).DOCView.VarItalic)
                                    End Select
                                Else
                                    ' Only the colors are set for a rejected name; bold and italic
                                    ' stay as they were.
                                    yrtf.SelectionColor = CTLe(iActiveDoc).DOCView.ForeColor
                                    yrtf.SelectionBackColor = Color.LightPink
                                End If
                            End If
                        Case FieldType.CMNT
                            yrtf.SelectionColor = CTLe(iActiveDoc).DOCView.CmtFGnd
                            yrtf.SelectionBackColor = CTLe(iActiveDoc).DOCView.CmtBGnd
                            yrtf.SetSelectionBold(CTLe(iActiveDoc).DOCView.CmtBold)
                            yrtf.SetSelectionItalic(CTLe(iActiveDoc).DOCView.CmtItalic)
                            ' A comment found inside strC replaces the passed comment for the
                            ' recorded label or variable, and strCom is cleared so no second
                            ' comment is appended.
                            If bGlobalEdited Or bLocalEdited Then VAR.UV_Comment = .Field
                            strCom = ""
                        Case Else
                            yrtf.SelectionColor = CTLe(iActiveDoc).DOCView.ForeColor
                            yrtf.SelectionBackColor = CTLe(iActiveDoc).DOCView.BackColor
                    End Select
                    ' Inserts the field as ftFindNextField built it, replacing any selection, so
                    ' tabs come out as spaces and names in the "Ma" case form.
                    yrtf.SelectedText = .Field
                    yrtf.SetSelectionBold(False)
                End With
            Loop
            ' A passed comment is padded so its apostrophe starts near COMMENT_STRT; a command
            ' longer than that column gets two spaces instead.
            If strCom.Length > 0 Then
                If Not bNoComment Then
                    If COMMENT_STRT - strC.Length >= 0 Then
                        strCom = Space(COMMENT_STRT - strC.Length) & "' " & strCom
                    Else
                        strCom = "  ' " & strCom
                    End If
                End If
                yrtf.SelectionColor = CTLe(iActiveDoc).DOCView.CmtFGnd
                yrtf.SelectionBackColor = CTLe(iActiveDoc).DOCView.CmtBGnd
                yrtf.SetSelectionBold(CTLe(iActiveDoc).DOCView.CmtBold)
                yrtf.SetSelectionItalic(CTLe(iActiveDoc).DOCView.CmtItalic)
                yrtf.SelectedText = strCom
                If bGlobalEdited Or bLocalEdited Then VAR.UV_Comment = strCom
                strCom = ""
            End If
            ' A label definition adds to ProgUV, after which the label list is refilled; a "va"
            ' line with a new name adds it to the user variables.
            If bLocalEdited Or bGlobalEdited Then
                If bGlobalEdited Then
                    ' A label definition goes into the program label table with the caret's line
                    ' number, and the form's label list is refilled so it shows the new label.
                    AddPgmLbl(VAR.UV_Name, VAR.UV_Value, VAR.UV_Comment)
                    frmCyriRioProgrammer.Fill_Program_Labels()
                    ' Warns once about a label named "Su"; during loading (bLoaded False) the
                    ' warning is only flagged for later.
                    If VAR.UV_Name.ToLower = strSu And Not bSU_Warning Then
                        If bLoaded Then
                            MDMsgBox("WARNING! Be aware that Programs" & vbCrLf & "labeled ""Su"" will execute on Power Up.", MsgBoxStyle.Critical, "WARNING!")
                            bSU_Warning = True
                        Else
                            bShow_SU_Warning = True
                        End If
                    End If
                ElseIf VAR.UV_Name <> "" Then
                    ' A "va" line with a new name goes into the global or local user variables, as
                    ' bGlobal(iActiveDoc) selects.
                    AddUsrVar(VAR.UV_Name, VAR.UV_Value, VAR.UV_Comment)
                End If
            End If
        End If
        ' After a "pg" line, bGlobal is the opposite of bPgmming, and the button and group
        ' captions follow it.
        If bProgEdited Then
            If bPgmming(iActiveDoc) Then
                frmCyriRioProgrammer.btnStartPgmming.Text = "End Programming"
                bGlobal(iActiveDoc) = False
                frmCyriRioProgrammer.gbGlobal.Text = "Local"
            Else
                frmCyriRioProgrammer.btnStartPgmming.Text = "Start Programming"
                bGlobal(iActiveDoc) = True
                frmCyriRioProgrammer.gbGlobal.Text = "Global"
            End If
        End If
        With CTLe(iActiveDoc)
            ' Indent changes are applied only with auto-indent on; the level never goes below 0.
            If .DOCView.AIndnt Then
                If bTabMinus Then
                    bTabMinus = False
                    .iIndentLevel -= .DOCView.TabSize
                    If .iIndentLevel < 0 Then .iIndentLevel = 0
                ElseIf bTabPlus Then
                    bTabPlus = False
                    .iIndentLevel += .DOCView.TabSize
                End If
            End If
            ' A line feed in the input or a requested termination ends the line here.
            If bTerminate Or bLineFeed Then
                yrtf.SelectedText = vbLf
            End If
            ' With auto-indent the next line's indent is written only on termination without a
            ' line feed; with tabs enabled instead, the current indent is always written.
            If .DOCView.AIndnt Then
                If bTerminate And Not bLineFeed Then
                    If .DOCView.AIndnt Then yrtf.SelectedText = Space(.iIndentLevel)
                End If
            ElseIf .DOCView.TabEn Then
                yrtf.SelectedText = Space(CTLe(iActiveDoc).iIndentLevel)
            End If
            ' The caret moves to the end only when the input had no line feed.
            If bMoveCaret Then
                If Not bLineFeed Then
                    yrtf.SelectionStart = yrtf.TextLength
                End If
            End If
            ' Plain style is set at the caret so later typing is not colored like the last field.
            yrtf.SelectionColor = .DOCView.ForeColor
            yrtf.SelectionBackColor = .DOCView.BackColor
            yrtf.SetSelectionBold(.DOCView.Bold)
            yrtf.SetSelectionItalic(.DOCView.Italic)
        End With
        yrtf.Refresh()
        ' Restores the Modified flag captured before the rewrite.
        yrtf.Modified = bSaved
    End Sub

    ''' <summary>
    ''' Whether strText is a number that CLng can take: IsNumeric, and inside Long's range.
    ''' </summary>
    Friend Function bIsLongNumber(ByVal strText As String) As Boolean
        ' AndAlso keeps CDbl from running on text IsNumeric rejects; e.g. "-5000" gives Abs 5000
        ' and True, "12x" gives False.
        Return IsNumeric(strText) AndAlso Math.Abs(CDbl(strText)) < Long.MaxValue
    End Function

    ''' <summary>
    ''' Checks the form of a name by its first five characters. The first must not be a digit. A
    ''' name of up to two characters passes otherwise, e.g. "Ab" or "A5". A third character without
    ''' a parenthesis must be a digit, and the part after the first character must be a number up to
    ''' 31: "A12" passes, "A40" and "AB1" fail. With a parenthesis the index must hold digits and be
    ''' at most 32: "A(5)" and "A(32)" pass, "A()" and "A(33)" fail. Without a parenthesis a fourth
    ''' character fails the name.
    ''' </summary>
    Friend Function bTestLabel(ByVal strName As String) As Boolean
        Dim i As Integer
        Dim strChr As String
        Dim bParenEnc As Boolean
        Dim bNumSeen As Boolean
        ' A name passes unless a position below fails it; an empty name passes.
        bTestLabel = True
        For i = 1 To strName.Length
            strChr = Mid(strName, i, 1)
            Select Case i
                Case 1
                    ' A leading digit would make the text a number rather than a name.
                    If IsNumeric(strChr) Then
                        bTestLabel = False
                        Exit For
                    End If
                Case 2
                    If IsNumeric(strChr) Then
                        bNumSeen = True
                    ElseIf strChr = "(" Then
                        bParenEnc = True
                    End If
                ' Position 3 depends on whether position 2 opened an index.
                Case 3
                    If bParenEnc Then
                        If IsNumeric(strChr) Then
                            bNumSeen = True
                        ElseIf strChr = ")" Then
                            bTestLabel = False
                            bParenEnc = False
                            Exit For
                        End If
                    ElseIf Not IsNumeric(strChr) Then
                        bTestLabel = False
                        Exit For
                    ElseIf IsNumeric(Mid(strName, 2)) Then
                        ' The digits after the first character form the index; above 31 the name
                        ' fails.
                        If CInt(Mid(strName, 2)) > 31 Or Not bNumSeen Then
                            bTestLabel = False
                            Exit For
                        End If
                    Else
                        ' Mixed text after the first character, e.g. "AB1", fails.
                        bTestLabel = False
                    End If
                ' Without an opened index, a name may not reach four characters.
                Case 4
                    If bParenEnc Then
                        If IsNumeric(strChr) Then
                            bNumSeen = True
                        ElseIf strChr = ")" Then
                            If Not bNumSeen Then
                                bTestLabel = False
                                bParenEnc = False
                                Exit For
                            End If
                        End If
                    Else
                        bTestLabel = False
                        Exit For
                    End If
                ' A closing parenthesis at position 5 ends a two-digit index, read from positions
                ' 3 and 4, which must not exceed 32.
                Case 5
                    If bParenEnc Then
                        If strChr = ")" Then
                            If CInt(Mid(strName, 3, i - 3)) > 32 Or Not bNumSeen Then
                                bTestLabel = False
                                Exit For
                            End If
                        End If

                    Else
                        bTestLabel = False
                        Exit For
                    End If
            End Select
        Next i
    End Function
    ''' <summary>
    ''' Looks up strLabel without regard to case and returns the first table that holds it with its
    ''' 1-based position. With bTestAll it tries the active editor's global, local and program label
    ''' tables in that order; reserved words are always tried next, and the caller's UV table last.
    ''' NOT_FND with position 0 means no table holds it.
    ''' </summary>
    Friend Function wFindLabel(ByRef strLabel As String, ByVal bTestAll As Boolean, ByRef UV() As USER_VAR, ByVal iDrvType As Integer) As FNDLBL
        Dim i As Integer
        Dim strName As String
        wFindLabel.Table = TBLTYPE.NOT_FND
        wFindLabel.TblLoc = 0
        With CTLe(iActiveDoc)
            ' Both sides are compared in lower case, so "MA", "Ma" and "ma" match the same entry.
            strName = strLabel.ToLower
            If bTestAll Then
                If Not IsNothing(.GlobalUV) Then
                    ' Tables are read from index 1, matching AddUsrVar and AddPgmLbl, which fill
                    ' from 1.
                    For i = 1 To UBound(.GlobalUV, 1)
                        If .GlobalUV(i).UV_Name.ToLower = strName Then
                            wFindLabel.Table = TBLTYPE.GBL_LBL
                            wFindLabel.TblLoc = i
                            GoTo L0
                        End If
                    Next
                End If
                'If not found in the global variable buffer then search the local variable buffer.
                If wFindLabel.Table = TBLTYPE.NOT_FND And Not IsNothing(.LocalUV) Then
                    For i = 1 To UBound(.LocalUV, 1)
                        If .LocalUV(i).UV_Name.ToLower = strName Then
                            wFindLabel.Table = TBLTYPE.LCL_LBL
                            wFindLabel.TblLoc = i
                            GoTo L0
                        End If
                    Next
                End If
                If wFindLabel.Table = TBLTYPE.NOT_FND And Not IsNothing(.ProgUV) Then
                    For i = 1 To UBound(.ProgUV, 1)
                        If .ProgUV(i).UV_Name.ToLower = strName Then
                            wFindLabel.Table = TBLTYPE.PGM_LBL
                            wFindLabel.TblLoc = i
                            GoTo L0
                        End If
                    Next
                End If
            End If
            ' Reserved words are searched even when bTestAll is False.
            For i = 1 To UBound(.DVFs, 1)
                If .DVFs(i).CODE.ToLower = strName Then
                    ' strLabel is ByRef, so the caller receives the table's spelling of the
                    ' reserved word.
                    strLabel = .DVFs(i).CODE
                    wFindLabel.Table = TBLTYPE.RSRVD_WD
                    wFindLabel.TblLoc = i
                    GoTo L0
                End If
            Next
        End With
        ' Skipped when the caller's table holds no array.
        If Not IsNothing(UV) Then
            For i = 1 To UBound(UV, 1)
                If UV(i).UV_Name.ToLower = strName Then
                    ' 2 is TBLTYPE.LCL_LBL.
                    wFindLabel.Table = 2
                    wFindLabel.TblLoc = i
                    GoTo L0
                End If
            Next
        End If
L0:
    End Function
    ''' <summary>
    ''' Reads a comma-separated command table into RWVars from index 1 and returns the number of
    ''' rows; a missing file returns 0 and leaves the array untouched. Each row needs at least six
    ''' fields, or the field read raises an error for the caller to handle.
    ''' </summary>
    Friend Function iLoad_RWs(ByVal strFileName As String, ByRef RWVars() As MCode_VAR) As Integer
        Dim i As Integer = 0
        Dim CurrentLine() As String 'Holds a line of data from the CSV file for a specific command
        Dim iRet As Integer = 0
        If My.Computer.FileSystem.FileExists(strFileName) Then
            ' The Using block closes the file even when a row raises an error.
            Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(strFileName)
                MyReader.TextFieldType = FileIO.FieldType.Delimited
                MyReader.Delimiters = New String() {","}
                ' Quotes are not treated specially, so a comma anywhere splits a field.
                MyReader.HasFieldsEnclosedInQuotes = False
                While Not MyReader.EndOfData
                    i += 1
                    ' Growing by one keeps rows already read; on a reload the array ends at the
                    ' new row count.
                    ReDim Preserve RWVars(i)
                    CurrentLine = MyReader.ReadFields()
                    RWVars(i).CODE = CurrentLine(0)
                    RWVars(i).IVF = CurrentLine(1)
                    RWVars(i).RDWR = CurrentLine(2)
                    RWVars(i).PI = CurrentLine(3)
                    RWVars(i).PS = CurrentLine(4)
                    ' The sixth column seeds both the default and the current value, so VAL starts
                    ' equal to DFLT.
                    RWVars(i).DFLT = CurrentLine(5)
                    RWVars(i).VAL = CurrentLine(5)
                    RWVars(i).VAL2 = ""
                    RWVars(i).VAL3 = ""
                    ' The seventh and eighth columns are optional and stay empty when absent.
                    If CurrentLine.Length > 6 Then
                        RWVars(i).VAL2 = CurrentLine(6)
                        If CurrentLine.Length > 7 Then
                            RWVars(i).VAL3 = CurrentLine(7)
                        End If
                    End If
                End While
            End Using
        End If
        ' The count equals the highest index filled.
        iRet = i
        Return iRet
    End Function
    ''' <summary>
    ''' Reads a three-column error-code table into ECs from index 1 and returns its row count, or 0
    ''' for a missing file.
    ''' </summary>
    Friend Function iLoad_ECs(ByVal strFileName As String, ByRef ECs() As ErrCode) As Integer
        Dim i As Integer = 0
        Dim CurrentLine() As String 'Holds a line of data from the CSV file for a specific command
        Dim iRet As Integer = 0

        If My.Computer.FileSystem.FileExists(strFileName) Then
            Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(strFileName)
                MyReader.TextFieldType = FileIO.FieldType.Delimited
                MyReader.Delimiters = New String() {","}
                MyReader.HasFieldsEnclosedInQuotes = False
                While Not MyReader.EndOfData
                    i += 1
                    ReDim Preserve ECs(i)
                    ' Each row must have at least three fields.
                    CurrentLine = MyReader.ReadFields()
                    ECs(i).Name = CurrentLine(0)
                    ECs(i).Code = CurrentLine(1)
                    ECs(i).Description = CurrentLine(2)
                End While
            End Using
        End If
        iRet = i
        Return iRet
    End Function
    ''' <summary>
    ''' Reads a text file one line per slot into TYPs from index 0 and returns the number of lines;
    ''' the array is used as given, so it must have room for every line (ITYPs has 33).
    ''' </summary>
    Friend Function iLoad_TYPs(ByVal strFileName As String, ByRef TYPs() As String) As Integer
        Dim i, j As Integer
        Dim iRet As Integer = 0
        i = 0
        If My.Computer.FileSystem.FileExists(strFileName) Then
            ' FreeFile supplies an unused file number for the classic file functions.
            j = FreeFile()
            FileOpen(j, strFileName, OpenMode.Input)
            Do Until EOF(j)
                ' LineInput returns a line without its line break.
                TYPs(i) = LineInput(j)
                i += 1
            Loop
            FileClose(j)
        End If
        iRet = i
        Return iRet
    End Function
    'Purpose:   Supply the index that belongs to an MSEL value.
    'Inputs:    iMselVal.          MSEL value.
    Friend Function iGetMselIndex(ByVal iMselVal As Integer) As Integer
        ' Maps each of the twenty supported MSEL values, in ascending order, to positions 0 to 19,
        ' e.g. the default 256 gives 19. An unlisted value returns 0, the same as 1.
        Select Case iMselVal
            Case 1 : iGetMselIndex = 0
            Case 2 : iGetMselIndex = 1
            Case 4 : iGetMselIndex = 2
            Case 5 : iGetMselIndex = 3
            Case 8 : iGetMselIndex = 4
            Case 10 : iGetMselIndex = 5
            Case 16 : iGetMselIndex = 6
            Case 25 : iGetMselIndex = 7
            Case 32 : iGetMselIndex = 8
            Case 50 : iGetMselIndex = 9
            Case 64 : iGetMselIndex = 10
            Case 100 : iGetMselIndex = 11
            Case 108 : iGetMselIndex = 12
            Case 125 : iGetMselIndex = 13
            Case 127 : iGetMselIndex = 14
            Case 128 : iGetMselIndex = 15
            Case 180 : iGetMselIndex = 16
            Case 200 : iGetMselIndex = 17
            Case 250 : iGetMselIndex = 18
            Case 256 : iGetMselIndex = 19
        End Select
    End Function
    ''' <summary>
    ''' Adds a user variable to the active editor's global or local table, chosen by
    ''' bGlobal(iActiveDoc). A name with an index, e.g. "A(3)", becomes that many entries "A0", "A1"
    ''' and "A2", each with value "0"; a plain name becomes one entry with the given value and
    ''' comment.
    ''' </summary>
    Friend Sub AddUsrVar(ByVal strVar As Object, ByVal strVal As Object, ByVal strComment As Object)
        Dim Start, Total, i, iV As Integer
        ' iV is the position after "(", so it is 1 when the name has no parenthesis; i is the
        ' position of ")".
        iV = InStr(CStr(strVar), "(") + 1
        i = InStr(CStr(strVar), ")")
        ' An index is read only when ")" follows "("; its digits give the entry count, and every
        ' element starts at "0".
        If iV > 0 And i > iV Then
            Total = CInt(Mid(CStr(strVar), iV, i - iV))
            strVal = "0"
            Start = 0
        Else
            Total = 1
            Start = 0
        End If
        With CTLe(iActiveDoc)
            Do
                ' Only the first character of an indexed name is kept, followed by the element
                ' number.
                If iV > 1 Then strVar = Mid(CStr(strVar), 1, 1) & Start.ToString
                Start += 1
                ' The counter grows before the array, so entries start at index 1 and index 0
                ' stays unused.
                If bGlobal(iActiveDoc) Then
                    .iGlobalUV_Ct += 1
                    ReDim Preserve .GlobalUV(.iGlobalUV_Ct)
                    .GlobalUV(.iGlobalUV_Ct).UV_Name = CStr(strVar)
                    .GlobalUV(.iGlobalUV_Ct).UV_Value = CStr(strVal)
                    .GlobalUV(.iGlobalUV_Ct).UV_Comment = CStr(strComment)
                Else
                    .iLocalUV_Ct += 1
                    ReDim Preserve .LocalUV(.iLocalUV_Ct)
                    .LocalUV(.iLocalUV_Ct).UV_Name = CStr(strVar)
                    .LocalUV(.iLocalUV_Ct).UV_Value = CStr(strVal)
                    .LocalUV(.iLocalUV_Ct).UV_Comment = CStr(strComment)
                End If
            Loop Until Start = Total
        End With
    End Sub
    ''' <summary>
    ''' Appends a program label with its line number and comment to the active editor's ProgUV, from
    ''' index 1.
    ''' </summary>
    Friend Sub AddPgmLbl(ByVal strLbl As Object, ByVal strAddr As Object, ByVal strComment As Object)
        'Purpose:   Add new program label to the array.
        'Inputs:    strLbl.            Label of the program.
        '           strAddr.           Pgm line number.    
        '           strComment.        Comment on the program (after apostrophe).
        With CTLe(iActiveDoc)
            .iProgUV_Ct += 1

            ReDim Preserve .ProgUV(.iProgUV_Ct)
            .ProgUV(.iProgUV_Ct).UV_Name = CStr(strLbl)
            ' CLng checks that the address is a whole number before it is stored back as text in
            ' UV_Value; a non-numeric address raises an error.
            .ProgUV(.iProgUV_Ct).UV_Value = CLng(strAddr)
            .ProgUV(.iProgUV_Ct).UV_Comment = CStr(strComment)
        End With
    End Sub
    'Purpose:   Update labels in labels combo box.
    'Inputs:    cboUV.             ComboBox where labels are placed.  
    Friend Sub FillLabel(ByRef cboUV As ComboBox)
        Dim i As Integer
        ' With no program labels the list is left as it was, not cleared; otherwise it is refilled
        ' from index 1 and the first label selected.
        If Not IsNothing(CTLe(iActiveDoc).ProgUV) Then
            With cboUV.Items
                .Clear()
                For i = 1 To UBound(CTLe(iActiveDoc).ProgUV, 1)
                    .Add(CTLe(iActiveDoc).ProgUV(i).UV_Name)
                Next
            End With
            cboUV.SelectedIndex = 0
        End If
    End Sub
    Friend Sub FillWVars(ByRef cboVar As ComboBox, ByVal iDevice As Integer)
        ' IRWV refers to the same array as IRWVars.
        Dim IRWV() As MCode_VAR = IRWVars
        Dim i As Integer
        If Not IsNothing(IRWV) Then
            With cboVar.Items
                .Clear()
                For i = 1 To UBound(IRWV, 1)
                    ' Lists the writable entries: anything whose IVF or PI is "i", or whose RDWR
                    ' is "r", is left out.
                    If Not IRWV(i).IVF = "i" And Not IRWV(i).RDWR = "r" And Not IRWV(i).PI = "i" Then
                        .Add(IRWV(i).CODE)
                    End If
                Next
            End With
            cboVar.SelectedIndex = 0
        End If

    End Sub
    Friend Sub FillVars(ByRef cboVar As ComboBox, ByVal iDevice As Integer)
        'Purpose:   Update variables in variables combo box.
        'Inputs:    cboVar.            ComboBox where variables are placed.
        '           iDevice.           Type of device we want variables for.  
        Dim IRWV() As MCode_VAR = IRWVars
        Dim i As Integer
        If Not IsNothing(IRWV) Then
            With cboVar.Items
                .Clear()
                For i = 1 To UBound(IRWV, 1)
                    ' Lists the readable entries: RDWR "w" is left out here instead of "r", with
                    ' the same IVF and PI tests as FillWVars.
                    If Not IRWV(i).IVF = "i" And Not IRWV(i).RDWR = "w" And Not IRWV(i).PI = "i" Then
                        .Add(IRWV(i).CODE)
                    End If
                Next
            End With
            cboVar.SelectedIndex = 0
        End If
    End Sub
    ''' <summary>
    ''' Same list as FillVars, for a toolbar combo box.
    ''' </summary>
    Friend Sub FillVarsT(ByRef tscboVar As ToolStripComboBox, ByVal iDevice As Integer)
        Dim IRWV() As MCode_VAR = IRWVars
        Dim i As Integer
        If Not IsNothing(IRWV) Then
            With tscboVar.Items
                .Clear()
                For i = 1 To UBound(IRWV, 1)
                    If Not IRWV(i).IVF = "i" And Not IRWV(i).RDWR = "w" And Not IRWV(i).PI = "i" Then
                        .Add(IRWV(i).CODE)
                    End If
                Next
            End With
            tscboVar.SelectedIndex = 0
        End If
    End Sub
    Friend Sub FillUserVars(ByRef cboUV As ComboBox)
        'Purpose:   Update user label combo box.
        'Inputs:    cboUV.             Combo box we want to fill with user labels.
        Dim i, j As Integer
        With cboUV.Items
            ' The list is always cleared, then gets global names followed by local names.
            .Clear()
            If Not IsNothing(CTLe(iActiveDoc).GlobalUV) Then
                For i = 1 To UBound(CTLe(iActiveDoc).GlobalUV, 1)
                    .Add(CTLe(iActiveDoc).GlobalUV(i).UV_Name)
                Next
            End If
            If Not IsNothing(CTLe(iActiveDoc).LocalUV) Then
                If Not IsNothing(CTLe(iActiveDoc).LocalUV) Then
                    For j = 1 To UBound(CTLe(iActiveDoc).LocalUV, 1)
                        .Add(CTLe(iActiveDoc).LocalUV(j).UV_Name)
                    Next
                End If
            End If
        End With
        ' Selects the first name only when there is one.
        If cboUV.Items.Count > 0 Then cboUV.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' Same as FillUserVars, for a toolbar combo box.
    ''' </summary>
    Friend Sub FillUserVarsT(ByRef tscboUV As ToolStripComboBox)
        'Purpose:   Update user label combo box.
        'Inputs:    tscboUV.           Combo box we want to fill with user labels.
        Dim i, j As Integer
        With tscboUV.Items
            .Clear()
            If Not IsNothing(CTLe(iActiveDoc).GlobalUV) Then
                For i = 1 To UBound(CTLe(iActiveDoc).GlobalUV, 1)
                    .Add(CTLe(iActiveDoc).GlobalUV(i).UV_Name)
                Next
            End If
            If Not IsNothing(CTLe(iActiveDoc).LocalUV) Then
                If Not IsNothing(CTLe(iActiveDoc).LocalUV) Then
                    For j = 1 To UBound(CTLe(iActiveDoc).LocalUV, 1)
                        .Add(CTLe(iActiveDoc).LocalUV(j).UV_Name)
                    Next
                End If
            End If
        End With
        If tscboUV.Items.Count > 0 Then tscboUV.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' For a menu list's TextUpdate. Under Mono, a click into the list's text leaves the focus on the
    ''' text box inside it, whose keys (Enter among them) never reach the list. Once typing starts
    ''' there, the list takes the focus back, and the caret keeps its place. A list in a submenu is
    ''' also selected as its item, which the focus does on the list's first use but not once a pick
    ''' has closed the menus: while the item is not selected, the menu keeps Enter's release from the
    ''' list's KeyUp.
    ''' </summary>
    Friend Sub FocusMenuList(ByVal tscboList As ToolStripComboBox)
        ' The caret is read before the focus moves and written back after, so typing goes on where
        ' it was.
        Dim iCaret As Integer = tscboList.SelectionStart
        tscboList.Focus()
        ' OwnerItem is set only for a list placed in a menu, and only that case needs Select.
        If tscboList.OwnerItem IsNot Nothing Then tscboList.Select()
        tscboList.SelectionStart = iCaret
    End Sub
    ''' <summary>
    ''' Shows the program's own message form, modal to the main form. DialogResult and MsgBoxResult
    ''' use the same numbers for OK, Cancel, Abort, Retry, Ignore, Yes and No, so the form's result
    ''' can be tested as MsgBoxResult.Yes, as QuerySaveEdit does.
    ''' </summary>
    Friend Function MDMsgBox(ByVal strMsg As String, ByVal iMsgBS As MsgBoxStyle, Optional ByVal strTtl As String = "") As MsgBoxResult
        strMessage = strMsg
        iMsgBoxStyle = iMsgBS
        strTitle = strTtl
        ' The arguments reach the form through strMessage, iMsgBoxStyle and strTitle, set just
        ' above.
        MDMsgBox = frmMDMsgBox.ShowDialog(frmCyriRioProgrammer)
    End Function

    ''' <summary>
    ''' Logs a program error in the active editor's error log (shown by the Error Log button): the
    ''' error code comes from the error-code list by name, the line is the current program line.
    ''' </summary>
    Friend Sub Set_USER_Error(ByVal strErr As String, ByVal strMsg As String, ByVal strExtra As String)
        With CTLe(iActiveDoc)
            ' Looks up the error by name in the active editor.
            Dim ec As ErrCode = .ecReadSet_Error(strErr, "")
            ' ErLog grows by one and is filled from index 1.
            .iErCt += 1
            ReDim Preserve .ErLog(.iErCt)
            ' Val reads the leading number of the code, so an empty or non-numeric code gives 0
            ' and "12abc" gives 12.
            .ErLog(.iErCt).Er = CInt(Val(ec.Code))
            .ErLog(.iErCt).ErrCode = strErr
            .ErLog(.iErCt).ErrLine = .iPgmCurLine
            .ErLog(.iErCt).ErrMsg = strMsg & strExtra
        End With
        ' The error log button stays enabled once an error has been logged.
        frmCyriRioProgrammer.tsbtnErrorLog.Enabled = True
    End Sub

End Module
