' A WinForms user control that joins a SerialPort to a RichTextBox terminal. Port settings go
' straight to SerPort through properties. Keys typed in the box are written to the port when
' AutoProcess bit 0 is set, and received bytes are either reported through OnComm or, with bit 1
' set, drained with Input and shown through Disp. Disp hops to the UI thread, where WriteDisp
' parses the bytes: it acts on BEL, backspace, tab and ESC[ cursor, erase and colour sequences,
' and buffers the rest for one insert at the caret. TP, a zero-based row and column, is the cursor
' that WriteDisp, CursorRow, CursorColumn and SetCursor all read and move, while SF, SFC and SBC
' carry the ESC[..m format into each inserted run. Where the platform is Win32NT, SerialPort's
' DataReceived drives reception; elsewhere PortOpen starts a 20 ms timer that polls the port on
' the UI thread, and PaintBackColor reaches into Mono's box by reflection.
Option Strict Off
Option Explicit On

Public Class SerComm
    ' Serial Communication Control

    ' system color settings

    Public Const vbBlack As Long = &H0
    ''' <summary>
    ''' Each colour keeps red in the low byte and blue in the high byte: vbRed is &amp;H80 and
    ''' vbBlue &amp;H800000, and the light shades are at full intensity, such as vbLBlue at
    ''' &amp;HFF0000.
    ''' </summary>
    Public Const vbBlue As Long = &H800000
    Public Const vbGreen As Long = &H8000
    Public Const vbCyan As Long = &H808000
    Public Const vbRed As Long = &H80
    Public Const vbMagenta As Long = &H800080
    Public Const vbBrown As Long = &H8080
    Public Const vbLGray As Long = &HC0C0C0
    Public Const vbGray As Long = &H808080
    Public Const vbLBlue As Long = &HFF0000
    Public Const vbLGreen As Long = &HFF00
    Public Const vbLCyan As Long = &HFFFF00
    Public Const vbLRed As Long = &HFF
    Public Const vbLMagenta As Long = &HFF00FF
    Public Const vbYellow As Long = &HFFFF
    Public Const vbWhite As Long = &HFFFFFF

    ' ASCII Character Settings

    Public Const CTRL_A = 1                                ' ctrl A
    ''' <summary>
    ''' Several names share a code, such as SOH with CTRL_A and ETX with CTRL_C. WriteDisp uses BEL,
    ''' BCKSPC, TABCHR, FORMFEED, ESCCHR, ZERO to NINE, CAP_ON and CAP_OFF as case labels, and
    ''' KeyDown uses L_P as the low end of its function-key range.
    ''' </summary>
    Public Const SOH = 1                                   ' start of heading
    Public Const STX = 2                                   ' start of text
    Public Const CTRL_C = 3
    Public Const ETX = 3                                   ' end of text
    Public Const EOT = 4                                   ' end of transmission
    Public Const ENQ = 5                                   ' enquire
    Public Const CTRL_E = 5
    Public Const ACK = 6                                   ' acknowledge
    Public Const BEL = 7                                   ' bell sound
    Public Const BCKSPC = 8                                ' back space
    Public Const TABCHR = 9                                ' tab
    Public Const LF = 10                                   ' line feed
    Public Const FORMFEED = 12
    Public Const CR = 13                                   ' carriage return or vbCr
    'ctrl U = 21
    'ctrl W = 23
    Public Const DLE = 16                                  ' clear line
    Public Const XON = 17                                  ' start scroll
    Public Const XOFF = 19                                 ' stop scroll
    Public Const NAK = 21                                  ' pause
    Public Const ESCCHR = 27                               ' escape char
    Public Const QUOTE = 34                                ' quote char
    Public Const ZERO = 48                                 ' "0"
    Public Const NINE = 57                                 ' "9"
    Public Const Com_AT = 64                               '"@"
    Public Const CAROT = 94
    Public Const U_LINE = 95
    Public Const CAP_ON = 99                               ' upper case
    Public Const L_D = 100
    Public Const F_KEY = 102                               ' "f"
    Public Const L_M = 109
    Public Const CAP_OFF = 111                             ' lower case
    Public Const L_P = 112
    Public Const L_R = 114                                 ' right arrow
    Public Const L_T = 116
    ' event constants
    Public Const DATA_RECEIVED = 0
    ''' <summary>
    ''' DATA_RECEIVED, PIN_CHANGED and ERROR_RECEIVED are the iEvent values the port handlers raise
    ''' OnComm with, each paired with that SerialPort event's own EventType; COMM_ERROR is raised
    ''' where a port call inside a property failed.
    ''' </summary>
    Public Const PIN_CHANGED = 1
    Public Const ERROR_RECEIVED = 2
    ' comm errors
    Public Const COMM_ERROR = 3
    ''' <summary>
    ''' COMM_EOT is the iEventType sent with COMM_ERROR when LineInput's ReadLine runs out of time.
    ''' </summary>
    Public Const COMM_EOT = 512
    Public Const OPEN_ERROR = 1024
    Private utf8 As System.Text.UTF8Encoding = New System.Text.UTF8Encoding
    Private ascii As System.Text.ASCIIEncoding = New System.Text.ASCIIEncoding
    Private strScrollText As String
    Private lScrollSize As Long

    ' property variables

    Private _bTerminalVisible As Boolean
    ''' <summary>
    ''' Built by CommPort as "Com" plus the number and handed to SerPort.PortName.
    ''' </summary>
    Private strPortName As String
    Private iSerPort As Integer
    Private _BackColor As Integer
    Private _ForeColor As Integer
    Private _colors() As Array
    ''' <summary>
    ''' Bit 0 (value 1) sends keys typed in the box to the port; bit 1 (value 2) makes received
    ''' bytes go straight to the display instead of raising OnComm(DATA_RECEIVED).
    ''' </summary>
    Private _iAutoProcess As Integer
    ' Mono never raises SerialPort.DataReceived: this timer polls the port on the UI thread instead.
    Private WithEvents tmrRxPoll As New Timer With {.Interval = 20}
    Private lCursorRow As Long
    Private lCursorCol As Long
    ''' <summary>
    ''' Holds the last string given to Settings; the getter returns it even where parts of it were
    ''' not applied to the port.
    ''' </summary>
    Private strSettings As String = "9600,n,8,1"
    ''' <summary>
    ''' One-based positions of the first three commas in strSettings, found with InStr; 0 means that
    ''' comma is absent and stops parsing there.
    ''' </summary>
    Private iComma(3) As Integer
    Private strVal As String
    ''' <summary>
    ''' Width of a tab stop in columns for WriteDisp's TABCHR case; 2 puts stops at columns 0, 2, 4
    ''' and so on.
    ''' </summary>
    Private iTabSize As Integer = 2
    ' terminal settings
    Private SSP As CURPOS                                 ' starting cursor position
    Private SEP As CURPOS                                 ' ending cursor position
    Private SP As CURPOS                                  ' saved cursor position
    ''' <summary>
    ''' TP is the terminal cursor, a zero-based row and column into rtfTerm. Every WriteDisp call
    ''' starts by moving the caret to it, escape commands move it, the call leaves it at the text's
    ''' end after inserting, and CursorRow and CursorColumn read and set it. SP holds the copy saved
    ''' by ESC[s for ESC[u, while SSP and SEP hold the selection start and end taken from mouse and
    ''' shifted navigation keys.
    ''' </summary>
    Private TP As CURPOS                                  ' temporary cursor position
    ''' <summary>
    ''' Printable characters gathered during one WriteDisp call; they go into the box in a single
    ''' insert after the whole buffer is parsed.
    ''' </summary>
    Private strChars As String                            ' text to display
    Private bESC_Seq As Boolean                          ' escape sequence active
    Private bESC_Rdy As Boolean                          ' may start new escape sequence
    Private strESC_Cmd As String                          ' current escape command
    ''' <summary>
    ''' iSemi(0) is always 0, and iSemi(k) is the one-based position of the k-th semicolon in
    ''' strESC_Cmd, filled by FindSemi; each "[" resets it to one element.
    ''' </summary>
    Private iSemi() As Integer                            ' position of semicolons
    Private strFontName As String
    Private sFontSize As Single
    Private iFontStyle As Integer                         ' used for various font settings
    Private bFontBold As Boolean
    Private bFontItalic As Boolean
    Private bFontUnderLine As Boolean
    Private SF As Font                                    ' font, fore and back colour set by ESC[..m
    Private SFC As Color
    Private SBC As Color
    Private RF As Font                                    ' the last run written: its format, and its end where it is one character
    Private RFC As Color
    Private RBC As Color
    ''' <summary>
    ''' End offset of the last inserted run when it was exactly one character long, else -1;
    ''' WriteDisp compares the next insert's start against it to reformat that single character.
    ''' </summary>
    Private iRunEnd As Integer = -1
    Private FS As FontStyle
    Private SFS As FontStyle
    ''' <summary>
    ''' Accumulates FontStyle bits from ESC[1m, ESC[4m and ESC[5m until ESC[0m sets it back to
    ''' Regular.
    ''' </summary>
    Private iSelectedFontStyle = FontStyle.Regular
    Private iCursorType As Integer
    ''' <summary>
    ''' Binding flags for the reflection lookups below: instance members, whether public or not.
    ''' </summary>
    Private Const BF As Reflection.BindingFlags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic
    ' Mono's document members that PaintBackColor uses, looked up once (Nothing on .NET Framework).
    Private Shared ReadOnly fiDocument As Reflection.FieldInfo = GetType(TextBoxBase).GetField("document", BF)
    ''' <summary>
    ''' Each lookup uses ?. on the one before, so when TextBoxBase has no document field every one
    ''' of these is Nothing and PaintBackColor leaves right after setting SelectionBackColor.
    ''' </summary>
    Private Shared ReadOnly fiSelStart As Reflection.FieldInfo = fiDocument?.FieldType.GetField("selection_start", BF)
    Private Shared ReadOnly fiSelEnd As Reflection.FieldInfo = fiDocument?.FieldType.GetField("selection_end", BF)
    Private Shared ReadOnly fiLine As Reflection.FieldInfo = fiSelStart?.FieldType.GetField("line", BF)
    Private Shared ReadOnly fiPos As Reflection.FieldInfo = fiSelStart?.FieldType.GetField("pos", BF)
    Private Shared ReadOnly miFormatText As Reflection.MethodInfo = fiDocument?.FieldType.GetMethod("FormatText", BF)
    ''' <summary>
    ''' The FormatSpecified value named BackColor, found by name in the Windows Forms assembly; it
    ''' is passed to FormatText so that only the back colour of the range changes.
    ''' </summary>
    Private Shared ReadOnly objBackColorOnly As Object = If(fiDocument Is Nothing, Nothing, [Enum].Parse(GetType(TextBoxBase).Assembly.GetType("System.Windows.Forms.FormatSpecified"), "BackColor"))
    ''' <summary>
    ''' Size of one "X" in the box's current font, measured again whenever the font or cursor type
    ''' changes; ShowNewCaret sizes the caret from it.
    ''' </summary>
    Private Block As Size
    Private strDispMsg As String
    ''' <summary>
    ''' Win32 caret calls that take the box's window handle; ShowNewCaret calls them only when the
    ''' platform is Win32NT.
    ''' </summary>
    Public Declare Function CreateCaret Lib "user32" (ByVal hWnd As Integer, ByVal hBitmap As Integer, ByVal nWidth As Integer, ByVal nHeight As Integer) As Integer
    Public Declare Function ShowCaret Lib "user32" (ByVal hWnd As Integer) As Integer
    ''' <summary>
    ''' Named AutoProcess values; the code itself tests AutoProcess by bits, 1 for keys to the port
    ''' and 2 for received bytes to the display.
    ''' </summary>
    Public Enum VELLENO_AUTOPROCESS
        NONE = 0
        SERIAL = 1
        KEYBOARD = 2
        BOTH = 3
    End Enum
    ''' <summary>
    ''' Colour indexes 0 to 15; ConvertColor maps an index to a Color in this order, so 1 gives dark
    ''' blue and 4 dark red.
    ''' </summary>
    Public Enum VELLENO_COLOR
        VELLENO_BLACK           ' black
        VELLENO_BLUE            ' blue
        VELLENO_GREEN           ' green
        VELLENO_CYAN            ' cyan
        VELLENO_RED             ' red
        VELLENO_MAGENTA         ' magenta
        VELLENO_YELLOW           ' Yellow
        VELLENO_WHITE           ' white
        VELLENO_GRAY
        VELLENO_LTBLUE
        VELLENO_LTGREEN
        VELLENO_LTCYAN
        VELLENO_LTRED
        VELLENO_LTMAGENTA
        VELLENO_LTYELLOW
        VELLENO_BRTWHITE
    End Enum

    ''' <summary>
    ''' Signature of WriteDisp, used by Disp to marshal a byte array onto the control's UI thread.
    ''' </summary>
    Public Delegate Sub DispDelegate(ByVal bytMsg() As Byte)

    ''' <summary>
    ''' Clears the escape-parser state and the saved cursor before Load reads the box's real font;
    ''' sFontSize starts at 8 to match FontSize's default.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        bESC_Seq = False
        bESC_Rdy = False
        strESC_Cmd = ""
        strChars = ""
        SP.ColNo = 0
        SP.RowNo = 0
        sFontSize = 8
        strDispMsg = ""

    End Sub

    ''' <summary>
    ''' True gives a Fixed3D border and False none. The getter turns the BorderStyle into an
    ''' Integer, so FixedSingle (1) and Fixed3D (2) both read back as True and None (0) as False.
    ''' </summary>
    <System.ComponentModel.Description("Gets or Sets the Terminal Window Appearance - Flat or 3D")> _
    <System.ComponentModel.DefaultValue(1)> _
    Public Property Appearance() As Boolean

        Get

            Return CInt(rtfTerm.BorderStyle)

        End Get

        Set(ByVal Value As Boolean)

            If Value = True Then

                rtfTerm.BorderStyle = BorderStyle.Fixed3D

            Else

                rtfTerm.BorderStyle = BorderStyle.None

            End If

        End Set

    End Property
    ''' <summary>
    ''' As the code uses the bits, 1 routes keys typed in the box to the port and 2 has the control
    ''' display received bytes itself; 3 does both and 0 neither.
    ''' </summary>
    <System.ComponentModel.Description("Gets or Sets the Autoprocess Property: " & vbCrLf & " 1 = Key Board, 2 = Comm., 3 = Both")> _
    <System.ComponentModel.DefaultValue(3)> _
    Public Property AutoProcess() As Integer

        Get

            Return _iAutoProcess

        End Get

        Set(ByVal Value As Integer)
            ' each bit is a different type of port
            ' 2^0 = KEYBOARD; 2^1 = SERIAL

            If Value >= 0 And Value <= 3 Then

                ' A value outside 0 to 3 is dropped without notice and the previous setting stays.
                _iAutoProcess = Value

            End If

        End Set

    End Property
    ''' <summary>
    ''' A value of 0 or below is stored in iSerPort but leaves PortName as it was. SerialPort throws
    ''' if PortName changes on an open port, so set this before PortOpen.
    ''' </summary>
    <System.ComponentModel.DefaultValue(1)> _
    <System.ComponentModel.Description("Gets or Sets the Port for Serial Communications")> _
    Public Property CommPort() As Integer

        Get

            Return iSerPort

        End Get

        Set(ByVal Value As Integer)

            iSerPort = Value

            If Value > 0 Then

                ' Format with an empty pattern gives the plain number, so 3 becomes "Com3".
                strPortName = "Com" + Format(iSerPort, "")

                SerPort.PortName = strPortName

            End If

        End Set

    End Property
    <System.ComponentModel.Description("Sets the Context Menu")> _
    Public Overrides Property ContextMenuStrip() As System.Windows.Forms.ContextMenuStrip

        Get

            Return rtfTerm.ContextMenuStrip

        End Get

        Set(ByVal Value As System.Windows.Forms.ContextMenuStrip)

            ' Nothing is ignored, so through this property a menu can be replaced but not removed.
            If Not Value Is Nothing Then

                rtfTerm.ContextMenuStrip = Value

            End If

        End Set

    End Property

    ''' <summary>
    ''' The default 16777215 is &amp;HFFFFFF, white. The setter reads Value with red in bits 16 to
    ''' 23 and forces alpha to 255, and the getter returns ToArgb with that alpha, so white set as
    ''' 16777215 reads back as -1.
    ''' </summary>
    <System.ComponentModel.DefaultValue(16777215L)> _
    <System.ComponentModel.Description("Gets or Sets the Terminal Window BackGround Color")> _
    Public Property ctlBackColor() As Integer

        Get

            Return rtfTerm.BackColor.ToArgb

        End Get

        Set(ByVal Value As Integer)

            _BackColor = Value
            rtfTerm.BackColor = Color.FromArgb(255, Color.FromArgb(_BackColor))

        End Set

    End Property
    ''' <summary>
    ''' Uses the same conversion as ctlBackColor: alpha is forced to 255 on set, so black set as 0
    ''' reads back as &amp;HFF000000, a negative Integer.
    ''' </summary>
    <System.ComponentModel.Description("Gets or Sets the Terminal Window ForeGround Color")> _
    <System.ComponentModel.DefaultValue(0L)> _
    Public Property ctlForeColor() As Integer

        Get

            Return rtfTerm.ForeColor.ToArgb

        End Get

        Set(ByVal Value As Integer)

            _ForeColor = Value
            rtfTerm.ForeColor = Color.FromArgb(255, Color.FromArgb(_ForeColor))

        End Set

    End Property

    ''' <summary>
    ''' Replaces the whole box text directly, with no escape parsing and without moving TP.
    ''' </summary>
    <System.ComponentModel.Description("Gets or Sets the Text in the Terminal Window")> _
    <System.ComponentModel.DefaultValue("")> _
    <System.ComponentModel.Browsable(False)> _
    Public Property ctlText() As String

        Get

            ctlText = rtfTerm.Text

        End Get

        Set(ByVal Value As String)

            rtfTerm.Text = Value

        End Set

    End Property


    ''' <summary>
    ''' Reads TP.ColNo, the tracked terminal column, not the box's caret.
    ''' </summary>
    <System.ComponentModel.Browsable(False)> _
    Public Property CursorColumn() As Long

        Get

            Dim B As ReadPosDelegate

            Dim asyncResult As IAsyncResult


            ' From another thread, the delegate's BeginInvoke runs ReadPos asynchronously while
            ' this thread pumps messages with DoEvents until it reports completion; EndInvoke then
            ' returns the value.
            If InvokeRequired Then

                B = New ReadPosDelegate(AddressOf ReadPos)

                asyncResult = B.BeginInvoke(False, Nothing, Nothing)

                While Not (asyncResult.IsCompleted)

                    Application.DoEvents()

                End While

                Return B.EndInvoke(asyncResult)

            Else

                Return ReadPos(False)

            End If

        End Get

        Set(ByVal Value As Long)

            ' The row stays where TP has it and only the column changes; SetCursor moves the caret
            ' only when that row exists.
            TP.RowNo = ReadPos(True)

            TP.ColNo = Value

            SetCursor(TP)

        End Set

    End Property

    ''' <summary>
    ''' Reads TP.RowNo, by the same cross-thread path as CursorColumn when needed.
    ''' </summary>
    <System.ComponentModel.Browsable(False)> _
    Public Property CursorRow() As Long

        Get

            Dim B As ReadPosDelegate

            Dim asyncResult As IAsyncResult


            If InvokeRequired Then

                B = New ReadPosDelegate(AddressOf ReadPos)

                asyncResult = B.BeginInvoke(True, Nothing, Nothing)

                While Not (asyncResult.IsCompleted)

                    Application.DoEvents()

                End While

                Return B.EndInvoke(asyncResult)

            Else

                Return ReadPos(True)

            End If

        End Get

        Set(ByVal Value As Long)

            ' The column is kept from TP. A row past the last one leaves the caret unmoved,
            ' although TP still holds the new row.
            TP.ColNo = ReadPos(False)

            TP.RowNo = Value

            SetCursor(TP)

        End Set

    End Property

    ''' <summary>
    ''' 0 gives a thin line caret; any other value gives a block half a character wide plus one.
    ''' </summary>
    <System.ComponentModel.DefaultValue(0)> _
    <System.ComponentModel.Description("Gets or Sets the Cursor Type")> _
    Public Property CursorType() As Integer

        Get

            Return iCursorType

        End Get

        Set(ByVal Value As Integer)

            iCursorType = Value

            ' Block is measured before ShowNewCaret so that the new caret takes the current font's
            ' size.
            Block = TextRenderer.MeasureText("X", rtfTerm.Font)

            ShowNewCaret()

        End Set

    End Property

    ''' <summary>
    ''' Write-only entry for displaying bytes from any thread. Off the UI thread it posts WriteDisp
    ''' with the control's BeginInvoke and returns without waiting; on the UI thread it runs
    ''' WriteDisp at once.
    ''' </summary>
    <System.ComponentModel.Browsable(False)> _
    Public WriteOnly Property Disp() As Byte()

        Set(ByVal Value As Byte())


            Dim D As New DispDelegate(AddressOf Me.WriteDisp)

            If Me.InvokeRequired Then

                Me.BeginInvoke(D, New Object() {Value})

            Else

                WriteDisp(Value)

            End If

        End Set

    End Property
    <System.ComponentModel.Description("Gets or Sets the state of the Data Terminal Ready Line")> _
    <System.ComponentModel.DefaultValue(False)> _
    Public Property DTREnable() As Boolean

        Get

            Return SerPort.DtrEnable

        End Get

        Set(ByVal Value As Boolean)

            SerPort.DtrEnable = Value

        End Set

    End Property

    ''' <summary>
    ''' The getter reads the box's font. The setter builds a new font from strFontName, sFontSize
    ''' and iFontStyle, so italic set earlier through FontItalic is kept.
    ''' </summary>
    <System.ComponentModel.DefaultValue(False)> _
    <System.ComponentModel.Description("Gets or Sets the state of the Terminal Font BOLD Setting")> _
    Public Property FontBold() As Boolean

        Get

            FontBold = rtfTerm.Font.Bold

        End Get

        Set(ByVal Value As Boolean)

            bFontBold = Value

            ' Bit 0 is FontStyle.Bold (1); clearing it before adding Bold means that setting bold
            ' twice can't give 1 + 1 = 2, which is Italic.
            iFontStyle = iFontStyle And &HFFFFFFFE
            ' zeroes out first bit

            If Value = True Then
                ' set first bit to one for bold

                iFontStyle = iFontStyle + FontStyle.Bold

            End If

            FS = iFontStyle

            ' strFontName is filled in Load from the designer's font; the size comes from
            ' sFontSize, which Load and FontSize keep.
            rtfTerm.Font = New Font(strFontName, sFontSize, FS)

            Block = TextRenderer.MeasureText("X", rtfTerm.Font)

        End Set

    End Property
    <System.ComponentModel.DefaultValue(False)> _
    <System.ComponentModel.Description("Gets or Sets the state of the Terminal Font ITALIC Setting")> _
    Public Property FontItalic() As Boolean

        Get

            Return rtfTerm.Font.Italic

        End Get

        Set(ByVal Value As Boolean)

            bFontItalic = Value

            ' Bit 1 is FontStyle.Italic (2); clearing it first means that repeated sets can't give
            ' 2 + 2 = 4, which is Underline.
            iFontStyle = iFontStyle And &HFFFFFFFD
            ' zeroes out second bit

            If Value = True Then
                ' set second bit to one for italic

                iFontStyle = iFontStyle + FontStyle.Italic

            End If

            FS = iFontStyle

            rtfTerm.Font = New Font(strFontName, sFontSize, FS)

            Block = TextRenderer.MeasureText("X", rtfTerm.Font)

        End Set

    End Property

    ''' <summary>
    ''' Exceptions from building the font are swallowed. The new font is built from name and size
    ''' only, so it has Regular style; iFontStyle keeps its bits, and the next FontBold or
    ''' FontItalic set brings them back.
    ''' </summary>
    <System.ComponentModel.Description("Gets or Sets the Terminal Window Font SIZE Setting")> _
    <System.ComponentModel.DefaultValue(8)> _
    Public Property FontSize() As Single

        Get

            Return rtfTerm.Font.Size

        End Get

        Set(ByVal Value As Single)

            ' initial setting

            Try

                sFontSize = Value

                rtfTerm.Font = New Font(strFontName, Value)

                rtfTerm.Refresh()

                Block = TextRenderer.MeasureText("X", rtfTerm.Font)

            Catch ex As Exception

            End Try

        End Set

    End Property
    <System.ComponentModel.DefaultValue("Lucida Console")> _
    <System.ComponentModel.Description("Gets the Terminal Font Name Setting")> _
    Public Property FontName() As String

        Get

            Return rtfTerm.Font.Name

        End Get

        Set(ByVal Value As String)

            Try

                strFontName = Value

                ' Like FontSize, this builds a Regular font, here with the new name at sFontSize,
                ' and swallows any failure.
                rtfTerm.Font = New Font(strFontName, sFontSize)

                rtfTerm.Refresh()

            Catch ex As Exception

            End Try

        End Set

    End Property

    <System.ComponentModel.Description("Gets the Serial Communication's Number of Characters in the Input Buffer")> _
    <System.ComponentModel.DefaultValue(0)> _
    <System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property InBufferCount() As Long

        Get

            Return SerPort.BytesToRead

        End Get

    End Property
    ''' <summary>
    ''' SerialPort refuses a new ReadBufferSize while the port is open; the exception is caught and
    ''' reported as OnComm(COMM_ERROR, Err.Number) instead of being thrown.
    ''' </summary>
    <System.ComponentModel.Description("Gets or Sets the Serial Communication's Input Buffer Size")> _
       <System.ComponentModel.DefaultValue(2048)> _
    Public Property InBufferSize() As Long

        Get

            Return SerPort.ReadBufferSize

        End Get

        Set(ByVal Value As Long)

            Try

                SerPort.ReadBufferSize() = Value

            Catch ex As Exception

                RaiseEvent OnComm(COMM_ERROR, Err.Number)

            End Try

        End Set

    End Property
    ''' <summary>
    ''' Each get removes the bytes it returns from the port's buffer, so a second read straight
    ''' after returns only what arrived in between. DataReceived and the poll timer both take data
    ''' through here.
    ''' </summary>
    <System.ComponentModel.Description("Gets the Characters in the Serial Communication's Input Buffer")> _
    <System.ComponentModel.DefaultValue(0)> _
    <System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property Input() As Byte()

        Get

            ' The array holds the bytes waiting; with none it is empty, as Read would wait for one.
            Dim bytBuffer(SerPort.BytesToRead - 1) As Byte

            If bytBuffer.Length > 0 Then SerPort.Read(bytBuffer, 0, bytBuffer.Length)

            Return bytBuffer

        End Get

    End Property
    <System.ComponentModel.Description("Gets a Line of Characters from the Serial Communication's Buffer")> _
    <System.ComponentModel.DefaultValue("")> _
    <System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property LineInput() As String

        Get

            Try

                ' ReadLine waits for SerPort.NewLine. With RTimeOut at its default of -1 it waits
                ' without limit, so the Catch is reached only when a positive timeout expires.
                Return SerPort.ReadLine()

            Catch tout As System.TimeoutException

                ' Under Option Strict Off a nonzero BytesToRead counts as True. The partial line
                ' is returned so that the bytes are not left behind, and COMM_EOT is raised in
                ' both branches.
                If (SerPort.BytesToRead) Then

                    LineInput = SerPort.ReadExisting()

                Else

                    LineInput = ""

                End If

                RaiseEvent OnComm(COMM_ERROR, COMM_EOT)

            End Try

        End Get

    End Property
    <System.ComponentModel.Browsable(False)> _
    <System.ComponentModel.Description("Gets and Sets the Selection Length")> _
    <System.ComponentModel.DefaultValue(0)> _
    Public Property SelLength() As Integer

        Get

            Return rtfTerm.SelectionLength

        End Get

        Set(ByVal Value As Integer)

            rtfTerm.SelectionLength = Value

        End Set

    End Property
    <System.ComponentModel.Description("Gets and Sets the Selection Start")> _
    <System.ComponentModel.DefaultValue(0)> _
    <System.ComponentModel.Browsable(False)> _
    Public Property SelStart() As Integer

        Get

            Return rtfTerm.SelectionStart

        End Get

        Set(ByVal Value As Integer)

            rtfTerm.SelectionStart = Value

        End Set

    End Property
    <System.ComponentModel.Description("Gets the Selected Text")> _
    <System.ComponentModel.DefaultValue("")> _
    <System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property SelText() As String

        Get

            Return rtfTerm.SelectedText

        End Get

    End Property
    <System.ComponentModel.Description("Gets or Sets the Serial Communication's Output Buffer Size")> _
       <System.ComponentModel.DefaultValue(2048)> _
    Public Property OutBufferSize() As Long

        Get

            Return SerPort.WriteBufferSize

        End Get

        Set(ByVal Value As Long)

            SerPort.WriteBufferSize() = Value

        End Set

    End Property

    ''' <summary>
    ''' The Integer is taken as a RichTextBoxScrollBars value.
    ''' </summary>
    <System.ComponentModel.Description("Gets or Sets Scrollbar Settings")> _
       <System.ComponentModel.DefaultValue(2048)> _
    Public Property ScrollBars() As Integer

        Get

            Return rtfTerm.ScrollBars

        End Get

        Set(ByVal Value As Integer)

            rtfTerm.ScrollBars = Value

        End Set

    End Property
    ''' <summary>
    ''' Sends each character as one byte taken from Asc, which uses the current ANSI code page. The
    ''' array is one byte longer than the text, and the write count leaves that last byte out: "AB"
    ''' fills bytes 0 and 1 of a three-byte array and writes two, and an empty string writes none.
    ''' </summary>
    <System.ComponentModel.Browsable(False)> _
    <System.ComponentModel.Description("Sends Characters to the Serial Communication's Output Buffer")> _
       <System.ComponentModel.DefaultValue("")> _
    Public WriteOnly Property Output() As String

        Set(ByVal Value As String)

            Dim strChars(Value.Length) As Byte, iCount As Integer
            For iCount = 1 To Value.Length
                strChars(iCount - 1) = Asc(Mid(Value, iCount, 1))
            Next

            SerPort.Write(strChars, 0, strChars.GetLength(0) - 1)

        End Set

    End Property
    ''' <summary>
    ''' Opening on a platform other than Win32NT also starts tmrRxPoll; on closing, the timer
    ''' notices on its next tick and stops itself. Any failure to open or close is reported as
    ''' OnComm(COMM_ERROR, Err.Number) rather than thrown.
    ''' </summary>
    <System.ComponentModel.Description("Gets or Sets the state of the Serial Communication's Port Open Setting")> _
    <System.ComponentModel.Browsable(False)> _
    <System.ComponentModel.DefaultValue(False)> _
    Public Property PortOpen() As Boolean

        Get

            Return SerPort.IsOpen

        End Get

        Set(ByVal Value As Boolean)

            Try

                If Value Then

                    SerPort.Open()
                    tmrRxPoll.Enabled = (Environment.OSVersion.Platform <> PlatformID.Win32NT)

                Else

                    SerPort.Close()

                End If

            Catch ex As Exception

                RaiseEvent OnComm(COMM_ERROR, Err.Number)

            End Try

        End Set

    End Property
    <System.ComponentModel.DefaultValue(-1)> _
    <System.ComponentModel.Description("Gets or Sets the Receive Timeout Setting - -1 or >0")> _
    Public Property RTimeOut() As Integer

        Get

            Return SerPort.ReadTimeout

        End Get

        Set(ByVal Value As Integer)

            ' 0, and any negative other than -1, is dropped and the old timeout stays; for
            ' SerialPort, -1 means no limit.
            If Value > 0 Or Value = -1 Then

                SerPort.ReadTimeout() = Value

            End If

        End Set

    End Property
    <System.ComponentModel.DefaultValue(False)> _
    <System.ComponentModel.Description("Gets or Sets the state of the Ready To Send Line")> _
    Public Property RTSEnable() As Boolean

        Get

            Return SerPort.RtsEnable

        End Get

        Set(ByVal Value As Boolean)

            SerPort.RtsEnable = Value

        End Set

    End Property
    <System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property ScrollText() As String
        Get
            Return strScrollText
        End Get
    End Property
    ''' <summary>
    ''' Parses "baud,parity,data,stop" by comma positions, and a missing comma stops parsing at that
    ''' point. Only 4800, 9600, 19200, 38400 and 115200 change the baud rate, and only the first
    ''' character after the first comma picks parity: N, E or O in either case. Data bits become 8
    ''' whenever a third comma exists, whatever is written there. For "9600,n,8,1" the commas are at
    ''' 5, 7 and 9, giving 9600 baud, no parity, 8 bits, and the "1" at position 10 as one stop bit.
    ''' </summary>
    <System.ComponentModel.Description("Gets or Sets the Serial Communication's Settings")> _
    <System.ComponentModel.DefaultValue("9600,n,8,1")> _
    Public Property Settings() As String

        Get

            Return strSettings

        End Get

        Set(ByVal Value As String)


            strSettings = Value  ' i.e. "9600,n,8,1"


            iComma(0) = InStr(1, strSettings, ",", 0)

            If iComma(0) Then

                ' This is the text before the first comma; a rate not listed leaves the baud rate
                ' unchanged.
                Select Case Mid(strSettings, 1, iComma(0) - 1) ' "9600"

                    Case "4800" : SerPort.BaudRate = 4800
                    Case "9600" : SerPort.BaudRate = 9600
                    Case "19200" : SerPort.BaudRate = 19200
                    Case "38400" : SerPort.BaudRate = 38400
                    Case "115200" : SerPort.BaudRate = 115200

                End Select

                iComma(1) = InStr(iComma(0) + 1, strSettings, ",", 0)

                If iComma(1) Then

                    strVal = UCase(Mid(strSettings, iComma(0) + 1, 1))    ' "n",

                    Select Case strVal

                        Case "N" : SerPort.Parity = System.IO.Ports.Parity.None
                        Case "E" : SerPort.Parity = System.IO.Ports.Parity.Even
                        Case "O" : SerPort.Parity = System.IO.Ports.Parity.Odd

                    End Select

                    iComma(2) = InStr(iComma(1) + 1, strSettings, ",", 0)

                    If iComma(2) Then

                        SerPort.DataBits() = 8  ' "8",

                        ' Stop bits are read only when text follows the third comma.
                        If iComma(2) < Len(strSettings) Then

                            strVal = Mid(strSettings, iComma(2) + 1, 1)    ' "1"

                            ' Only the first character counts, and only a Val below 2 is applied:
                            ' "1" and "1.5" both give one stop bit, while "2" leaves the setting
                            ' unchanged.
                            If Val(strVal) < 2 Then

                                SerPort.StopBits() = Val(strVal)

                            End If

                        End If

                    End If

                End If

            End If

        End Set

    End Property
    ''' <summary>
    ''' No check is made here; WriteDisp takes column counts Mod this value.
    ''' </summary>
    <System.ComponentModel.Description("Gets or Sets the Tab Size")> _
       <System.ComponentModel.DefaultValue(2)> _
    Public Property TabSize() As Integer

        Get

            Return iTabSize

        End Get

        Set(ByVal Value As Integer)

            iTabSize = Value

        End Set

    End Property
    ''' <summary>
    ''' While False, WriteDisp discards everything passed to it and resizing does not lay out the
    ''' box.
    ''' </summary>
    <System.ComponentModel.Description("Makes the Terminal Window Visible")> _
    <System.ComponentModel.DefaultValue(False)> _
    Public Property TerminalVisible() As Boolean

        Get

            Return _bTerminalVisible

        End Get

        Set(ByVal Value As Boolean)

            _bTerminalVisible = Value

            rtfTerm.Visible = _bTerminalVisible

        End Set

    End Property

    ' Methods

    Private Sub FindSemi(ByVal strMsg As String)
        ' find all semicolons in message

        Dim iI As Integer
        Dim iSCount As Integer

        ' Entry 0 is a sentinel 0, so the parameter loops can treat the command's start like a
        ' semicolon; for ESC "[1;31m", the semicolon at position 4 gives iSemi = {0, 4}. iSemi
        ' must already exist, which the "[" case ensures.
        iSemi(0) = 0

        iSCount = 1

        For iI = 1 To Len(strMsg)

            If Mid(strMsg, iI, 1) = ";" Then

                ' ReDim Preserve sets the upper bound to the count found so far; when no semicolon
                ' is found, the array keeps whatever bounds it had.
                ReDim Preserve iSemi(iSCount)

                iSemi(iSCount) = iI

                iSCount = iSCount + 1

            End If

        Next

    End Sub
    ''' <summary>
    ''' Returns TP.RowNo when bRowCol is True and TP.ColNo otherwise, as a plain function so that
    ''' CursorRow and CursorColumn can run it through ReadPosDelegate.
    ''' </summary>
    Private Function ReadPos(ByVal bRowCol As Boolean) As Integer
        ' purpose of this function is so can be called by BeginInvoke(invokee)
        ' to return value when called from different thread

        If bRowCol Then

            Return TP.RowNo

        Else

            Return TP.ColNo

        End If

    End Function

    ' text terminal events

    Public Event GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
    ''' <summary>
    ''' A window's caret goes when focus leaves, so it is created again on each focus gain before
    ''' the event is passed on.
    ''' </summary>
    Private Sub rtfTerm_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles rtfTerm.GotFocus


        ShowNewCaret()

        RaiseEvent GotFocus(sender, e)

    End Sub
    Public Event KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
    ''' <summary>
    ''' Handles only keys that give no usable KeyPress character or that the host should see;
    ''' ordinary characters go out in rtfTerm_KeyPress.
    ''' </summary>
    Private Sub rtfTerm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles rtfTerm.KeyDown
        ' can test for key like keys.f1

        Dim bytChars() As Byte

        Select Case e.KeyCode

            ' Enter, LineFeed and Back have key codes 13, 10 and 8, so Chr of the code is the CR,
            ' LF or BS byte that gets sent.
            Case Keys.Enter, Keys.LineFeed, Keys.Back

                ' not requiring keypress

                If (_iAutoProcess And 1) = 1 Then
                    ' route to port

                    bytChars = System.Text.Encoding.GetEncoding(0).GetBytes(Chr(e.KeyCode))

                    ' Bytes are dropped while the port is closed.
                    If SerPort.IsOpen Then SerPort.Write(bytChars, 0, bytChars.Length)
                    ' Sent here, so the key's KeyPress must not send it again.
                    e.SuppressKeyPress = True

                Else
                    ' raise event

                    RaiseEvent KeyDown(sender, e)

                End If

                ' Handled stops the box inserting a newline or deleting. KeyPress is suppressed
                ' only when the key was routed, so with bit 0 clear the host gets both KeyDown and
                ' KeyPress for these keys.
                e.Handled = True

            ' Keys.F1 is 112, the value of L_P, and Keys.F10 is 121; these keys go to the host
            ' whatever AutoProcess holds.
            Case L_P To 121 ' function keys F1 to F10

                RaiseEvent KeyDown(sender, e)
                e.Handled = True

            ' With Shift held, both selection points start at the caret before the key moves it;
            ' KeyUp then records the end.
            Case Keys.Up, Keys.Down, Keys.Left, Keys.Right, Keys.Home, Keys.End, Keys.PageDown, Keys.PageUp

                ' if shift key is down, set ending selection point
                If e.Shift Then

                    With rtfTerm

                        SSP.RowNo = .GetLineFromCharIndex(.SelectionStart)

                        SSP.ColNo = .SelectionStart - .GetFirstCharIndexFromLine(SSP.RowNo)

                        SEP = SSP

                    End With

                End If
        End Select


    End Sub

    Public Event KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
    ''' <summary>
    ''' Handled is always set, so the box never shows a typed character itself; text appears only
    ''' through WriteDisp, for example when the far end echoes it.
    ''' </summary>
    Private Sub rtfTerm_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles rtfTerm.KeyPress

        Dim bytChars() As Byte = {0}

        bytChars(0) = Asc(e.KeyChar)

        If (_iAutoProcess And 1) = 1 Then

            If SerPort.IsOpen Then SerPort.Write(bytChars, 0, 1)

        Else

            RaiseEvent KeyPress(sender, e)

        End If

        e.Handled = True

    End Sub

    ''' <summary>
    ''' Records SEP after the caret has moved; 10 is Keys.LineFeed.
    ''' </summary>
    Private Sub rtfTerm_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles rtfTerm.KeyUp

        ' set ending cursor position for down shift arrow selection

        Select Case e.KeyCode

            Case Keys.PageDown, Keys.PageUp, Keys.Right, Keys.Left, Keys.Up, Keys.Down, _
                Keys.Home, Keys.End, 10, Keys.Enter

                With rtfTerm

                    SEP.RowNo = .GetLineFromCharIndex(.SelectionStart)
                    SEP.ColNo = .SelectionStart - .GetFirstCharIndexFromLine(SEP.RowNo)

                End With

                e.Handled = True
            Case Else

                Exit Select

        End Select

    End Sub

    Public Event MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
    Private Sub rtfTerm_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles rtfTerm.MouseClick

        Dim pPOS As Point

        pPOS.X = e.X

        pPOS.Y = e.Y

        With rtfTerm

            ' The row is the clicked character's line, and the column is its index less the first
            ' index of that row, both zero-based.
            SSP.RowNo = .GetLineFromCharIndex(.GetCharIndexFromPosition(pPOS))
            SSP.ColNo = .GetCharIndexFromPosition(pPOS) - .GetFirstCharIndexFromLine(SSP.RowNo)
            ' initialize ending selection point
            SEP = SSP

        End With

        RaiseEvent MouseClick(sender, e)

    End Sub
    Public Event MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
    ''' <summary>
    ''' Sets the same start point as MouseClick, so that a drag has its start before MouseUp sets
    ''' the end.
    ''' </summary>
    Private Sub rtfTerm_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles rtfTerm.MouseDown

        Dim pPOS As Point

        pPOS.X = e.X

        pPOS.Y = e.Y

        With rtfTerm

            SSP.RowNo = .GetLineFromCharIndex(.GetCharIndexFromPosition(pPOS))
            SSP.ColNo = .GetCharIndexFromPosition(pPOS) - .GetFirstCharIndexFromLine(SSP.RowNo)
            ' initialize ending selection point
            SEP = SSP

        End With

        RaiseEvent MouseDown(sender, e)

    End Sub
    Public Event MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
    ''' <summary>
    ''' Sets only the end point, leaving SSP as MouseDown set it.
    ''' </summary>
    Private Sub rtfTerm_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles rtfTerm.MouseUp

        Dim pPOS As Point

        pPOS.X = e.X

        pPOS.Y = e.Y

        With rtfTerm

            SEP.RowNo = .GetLineFromCharIndex(.GetCharIndexFromPosition(pPOS))

            SEP.ColNo = .GetCharIndexFromPosition(pPOS) - .GetFirstCharIndexFromLine(SEP.RowNo)

        End With

        RaiseEvent MouseUp(sender, e)

    End Sub
    Private Sub rtfTerm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles rtfTerm.Resize

        ShowNewCaret()

    End Sub
    ''' <summary>
    ''' Takes the font name, size and style flags from the designer's font so that later FontBold,
    ''' FontItalic, FontSize and FontName sets build on them.
    ''' </summary>
    Private Sub SerComm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        With rtfTerm.Font

            strFontName = .Name

            sFontSize = .Size

            bFontBold = .Bold

            bFontItalic = .Italic

            bFontUnderLine = .Underline

            Block = TextRenderer.MeasureText("X", rtfTerm.Font)

            Application.DoEvents()

        End With

        ' GetEncoding(0) is the default code page, the same one WriteDisp, KeyDown and StrToByte
        ' use to turn bytes and characters into each other.
        SerPort.Encoding = System.Text.Encoding.GetEncoding(0)  ' extended ascii

    End Sub

    ''' <summary>
    ''' Fills the control with the box only while the terminal is visible, then creates the caret
    ''' again for the new size.
    ''' </summary>
    Private Sub SerComm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

        If _bTerminalVisible Then

            rtfTerm.Width = Me.ClientRectangle.Width

            rtfTerm.Height = Me.ClientRectangle.Height

            ShowNewCaret()

        End If

    End Sub

    ''' <summary>
    ''' Moves the caret to the row's first character plus ColNo. For a row past the last one the box
    ''' gives -1 and the caret stays where it was; the column is not compared with the row's length.
    ''' </summary>
    Private Sub SetCursor(ByVal newpos As CURPOS)

        Dim icpos As Integer

        With rtfTerm

            icpos = .GetFirstCharIndexFromLine(newpos.RowNo)

            If icpos >= 0 Then .SelectionStart = icpos + newpos.ColNo

        End With

    End Sub
    ''' <summary>
    ''' Gives a box's selected text its back colour (the screen's, and 005's editor's). Mono's
    ''' RichTextBox keeps SelectionBackColor without giving it to the text, while its document
    ''' paints each run's own back colour, so there the colour is given to the selected text in the
    ''' document, as Mono's SelectionColor does with the fore colour.
    ''' </summary>
    Public Shared Sub PaintBackColor(ByVal rtf As RichTextBox, ByVal clrBack As Color)
        ' Set on both platforms; on .NET Framework this alone colours the text.
        rtf.SelectionBackColor = clrBack
        ' .NET Framework gives SelectionBackColor to the text itself and has no such document.
        If fiDocument Is Nothing Then Exit Sub
        ' The selection markers in Mono's document; each holds a line object and a position, and
        ' FormatText gets each position plus one.
        Dim doc As Object = fiDocument.GetValue(rtf)
        Dim mkStart As Object = fiSelStart.GetValue(doc), mkEnd As Object = fiSelEnd.GetValue(doc)
        ' The arguments are start line, start position, end line, end position, no font, an empty
        ' fore colour, the new back colour, and the flag that limits the change to back colour.
        miFormatText.Invoke(doc, {fiLine.GetValue(mkStart), CInt(fiPos.GetValue(mkStart)) + 1, fiLine.GetValue(mkEnd), CInt(fiPos.GetValue(mkEnd)) + 1,
                                  Nothing, Color.Empty, clrBack, objBackColorOnly})
        rtf.Invalidate()
    End Sub
    ''' <summary>
    ''' Empty colours and a Nothing font mean not set by ESC[..m, so the run keeps what it already
    ''' has for those parts.
    ''' </summary>
    Private Sub FormatRun(ByVal clrFore As Color, ByVal clrBack As Color, ByVal fntRun As Font)

        ' Gives the selected run a format that ESC[..m set; a part never set is left as it is.
        If Not clrFore.IsEmpty Then rtfTerm.SelectionColor = clrFore
        If Not clrBack.IsEmpty Then PaintBackColor(rtfTerm, clrBack)
        If fntRun IsNot Nothing Then rtfTerm.SelectionFont = fntRun

    End Sub
    Private Function NextRowStart(ByVal iRow As Integer) As Integer

        ' The first character of the row after iRow. The box gives -1 after the last row, which
        ' ends at the text's end, so the next row would start one past it.
        NextRowStart = rtfTerm.GetFirstCharIndexFromLine(iRow + 1)

        ' For the text "ab" & vbLf & "cd" (length 5), row 0 gives 3 and row 1 gives 6, so
        ' NextRowStart less the row's first index less 1 is each row's length, 2 in both cases, as
        ' WriteDisp uses it.
        If NextRowStart < 0 Then NextRowStart = rtfTerm.TextLength + 1

    End Function
    ''' <summary>
    ''' Creates a fresh caret on each call, because the caret is lost whenever focus leaves and the
    ''' box's size or font may have changed.
    ''' </summary>
    Private Sub ShowNewCaret()

        ' user32's caret calls exist only on Windows; Mono's RichTextBox draws its own caret.
        If Environment.OSVersion.Platform <> PlatformID.Win32NT Then Exit Sub

        With rtfTerm
            ' recalculate caret and then display

            If iCursorType = 0 Then

                ' A width of 0 gives the system's default thin caret, one character high.
                Dim x As Integer = CreateCaret(.Handle, Nothing, 0, Block.Height)


            Else

                ' Half the character width plus one, which CInt rounds to the even neighbour on
                ' .5: a width of 8 gives 5 and a width of 7 gives 4.
                Dim x As Integer = CreateCaret(.Handle, Nothing, CInt(Block.Width / 2 + 1), Block.Height)

            End If

            Dim y As Integer = ShowCaret(.Handle)

        End With

    End Sub
    ''' <summary>
    ''' Turns text into bytes with the same default code page that WriteDisp decodes with.
    ''' </summary>
    Private Function StrToByte(ByRef strMsg As String) As Byte()

        Return System.Text.Encoding.GetEncoding(0).GetBytes(strMsg)

    End Function

    ''' <summary>
    ''' Must run on the UI thread, which Disp ensures. Decodes the bytes and walks them one
    ''' character at a time through an escape-sequence state machine. Cursor, erase and colour
    ''' commands act on the box at once, and everything else is collected in strChars for one insert
    ''' at the end. Because of that order, text that came before a cursor command in the same buffer
    ''' is written where the caret stands after the whole buffer, together with the later text.
    ''' </summary>
    Public Sub WriteDisp(ByVal bytNewMsg() As Byte)

        Const L_BRACKET As Integer = 91                  ' "["
        Const SEMI_COLON As Integer = 59                 ' ";"
        Const A_CHAR As Integer = 65                     ' "A"
        Const B_CHAR As Integer = 66                     ' "B"
        Const C_CHAR As Integer = 67                     ' "C"
        Const D_CHAR As Integer = 68                     ' "D"
        Const F_CHAR As Integer = 70                     ' "F"
        Const H_CHAR As Integer = 72                     ' "H"
        Const J_CHAR As Integer = 74                     ' "J"
        Const K_CHAR As Integer = 75                     ' "K"
        Const M_CHAR As Integer = 109                    ' "m"
        Const S_CHAR As Integer = 115                    ' "s"
        Const U_CHAR As Integer = 117                    ' "u"

        ' Any error shows a message box, and Resume Next carries on with the statement after the
        ' failing one, so one bad sequence doesn't drop the rest of the buffer.
        On Error GoTo L_ERR

        ' With the terminal hidden, the bytes are discarded and TP and the escape state are left
        ' untouched.
        If _bTerminalVisible Then

            Dim iCount As Integer, iChar As Integer

            Dim iLCount As Integer, iCCount As Integer
            Dim iEnd As Integer

            Dim iP1 As Integer, iP2 As Integer

            Dim iI As Integer

            Dim strChar As String
            Dim strMsg As String

            Dim Pos0 As Point

            With rtfTerm

                ' always start at current spot TP where last key was pressed

                SetCursor(TP)

                ' strChars restarts on each call, but the escape state in bESC_Seq and strESC_Cmd
                ' is kept, so a sequence split across two calls is still completed.
                strChars = ""
                strMsg = System.Text.Encoding.GetEncoding(0).GetString(bytNewMsg)

                For iCount = 1 To Len(strMsg)

                    strChar = Mid(strMsg, iCount, 1)

                    iChar = Asc(strChar) Mod 256      ' make sure 0-255

                    Select Case iChar

                        ' Nulls are dropped; they are neither shown nor end an escape sequence.
                        Case 0 ' null
                            strChar = ""

                        Case BEL : Beep() : strChar = ""

                        Case BCKSPC

                            ' Takes back the character before the cursor: the last one waiting in
                            ' strChars, else the one before the caret; at the screen's start none.
                            If strChars.Length > 0 Then
                                strChars = Mid(strChars, 1, Len(strChars) - 1)
                            ElseIf .SelectionStart > 0 Then
                                .SelectionStart = .SelectionStart - 1
                                .SelectionLength = 1
                                .SelectedText = ""
                                TP.RowNo = .GetLineFromCharIndex(.SelectionStart)
                                TP.ColNo = .SelectionStart - .GetFirstCharIndexFromLine(TP.RowNo)
                            End If
                            strChar = ""

                        Case TABCHR

                            ' Spaces pad to the next multiple of TabSize, counted from the row's
                            ' start with the text still waiting in strChars. With TabSize 4 and a
                            ' column of 6, 6 Mod 4 = 2 and 4 - 2 = 2 spaces go in. A TabSize of 0
                            ' makes Mod fail and jumps to L_ERR.
                            iLCount = (.SelectionStart + Len(strChars) - .GetFirstCharIndexOfCurrentLine) Mod iTabSize

                            strChar = Space(iTabSize - iLCount)

                        ' FORMFEED has no action: the character stays in strChar and is written to
                        ' the box like text.
                        Case FORMFEED

                        ' ESC starts a sequence even inside another one, dropping any command in
                        ' progress. strESC_Cmd begins with the ESC character, so after "[" the
                        ' parameters start at position 3.
                        Case ESCCHR

                            bESC_Seq = True
                            bESC_Rdy = False
                            strESC_Cmd = strChar
                            strChar = ""

                        ' A "[" inside a sequence is appended, even when one is already there.
                        ' Outside a sequence it is shown as text joined to strESC_Cmd, which is
                        ' always empty then.
                        Case L_BRACKET ' "["

                            If bESC_Seq Then
                                ' process escape sequence

                                strESC_Cmd = strESC_Cmd & strChar
                                strChar = ""

                            Else

                                bESC_Seq = False
                                strChar = strESC_Cmd & strChar
                                strESC_Cmd = ""

                            End If

                            ' Each "[" resets the semicolon table for the parameters that follow.
                            ReDim iSemi(0)

                        ' Digits and semicolons are parameters inside a sequence and plain text
                        ' outside one; ZERO and NINE are "0" and "9".
                        Case ZERO To NINE, SEMI_COLON

                            If bESC_Seq Then

                                strESC_Cmd = strESC_Cmd & strChar

                                strChar = ""

                            End If

                        ' The final letters are uppercase A, B, C, D, F, H, J and K and lowercase
                        ' m, s and u; outside a sequence they are ordinary text, and any other
                        ' letter, such as the "a" in ESC[5a, reaches Case Else and ends the
                        ' sequence.
                        Case A_CHAR, B_CHAR, C_CHAR, D_CHAR, F_CHAR, H_CHAR, J_CHAR, K_CHAR, M_CHAR, S_CHAR, U_CHAR

                            If bESC_Seq Then

                                strESC_Cmd = strESC_Cmd & strChar

                                Select Case iChar

                                    ' The count is read by Val from position 3. For ESC "[5A",
                                    ' strESC_Cmd is 4 characters long with the letter at 4, so Mid
                                    ' takes 1 character, "5". ESC "[A" gives Mid of the letter
                                    ' alone, which Val reads as 0, so the cursor stays put.
                                    Case A_CHAR, B_CHAR

                                        ' move cursor up or down N lines

                                        iP1 = Val(Mid(strESC_Cmd, 3, Len(strESC_Cmd) - (InStr(strESC_Cmd, strChar) - 1)))

                                        If iChar = A_CHAR Then

                                            ' Moving up stops at row 0: from row 2, ESC[5A lands
                                            ' on row 0.
                                            If TP.RowNo - iP1 > 0 Then

                                                TP.RowNo = TP.RowNo - iP1

                                            Else

                                                TP.RowNo = 0

                                            End If

                                        Else        ' 66

                                            ' iEnd is the last row's index; moving below it
                                            ' appends line feeds first.
                                            iEnd = .GetLineFromCharIndex(.TextLength)

                                            If TP.RowNo + iP1 > iEnd Then

                                                ' always add a carriage return when past last
                                                ' row so that highlighting text will change background
                                                ' to entire row

                                                .SelectionStart = .TextLength

                                                .SelectionLength = 0

                                                ' With the last row at 3 and TP on row 2, ESC[4B
                                                ' appends 2 + 4 - 3 + 1 = 4 line feeds, so row 7
                                                ' becomes the last and TP moves to row 6, leaving
                                                ' one empty row below the cursor.
                                                For iI = 1 To (TP.RowNo + iP1 - iEnd + 1)

                                                    .SelectedText = vbLf

                                                Next

                                            End If

                                            TP.RowNo = TP.RowNo + iP1

                                        End If


                                        ' After a move up or down, a row shorter than the column
                                        ' is padded with spaces at its end so that the caret can
                                        ' stand at the same column.
                                        iP2 = NextRowStart(TP.RowNo) - .GetFirstCharIndexFromLine(TP.RowNo) - 1 ' last char in row

                                        If TP.ColNo > iP2 Then

                                            .SelectionStart = NextRowStart(TP.RowNo) - 1  ' start of next row -1
                                            .SelectionLength = 0
                                            ' With the row "ab" (iP2 = 2) and column 5, three
                                            ' spaces go in before the row break, making the row
                                            ' five characters long.
                                            .SelectedText = Space(TP.ColNo - iP2)

                                        End If

                                        SetCursor(TP)

                                    Case C_CHAR, D_CHAR ' forward or back N positions

                                        ' can move horizontal off of line

                                        iLCount = Val(Mid(strESC_Cmd, 3, Len(strESC_Cmd) - (InStr(strESC_Cmd, strChar) - 1)))

                                        ' Column moves count within the current row; C pads the
                                        ' row end with spaces when it passes the last character,
                                        ' the same way A and B do.
                                        iP2 = NextRowStart(TP.RowNo) - _
                                            .GetFirstCharIndexFromLine(TP.RowNo) - 1
                                        ' last char in row

                                        If iChar = C_CHAR Then

                                            If (TP.ColNo + iLCount) > iP2 Then

                                                .SelectionStart = NextRowStart(TP.RowNo) - 1  ' start of next row -1
                                                .SelectionLength = 0
                                                .SelectedText = Space(TP.ColNo + iLCount - iP2)

                                            End If

                                            TP.ColNo = TP.ColNo + iLCount

                                        Else

                                            ' D moves back only when the count is below the
                                            ' column: at column 3, ESC[2D reaches column 1, while
                                            ' ESC[3D leaves the column at 3.
                                            If iLCount < TP.ColNo Then

                                                TP.ColNo = TP.ColNo - iLCount

                                            End If

                                        End If

                                        SetCursor(TP)

                                    Case F_CHAR, H_CHAR    ' move cursor to position specified

                                        ' There must be a semicolon after a row parameter, so
                                        ' ESC[H and ESC[;5H change nothing.
                                        FindSemi(strESC_Cmd)

                                        If UBound(iSemi) > 0 AndAlso iSemi(1) > 3 Then

                                            ' Row and column are one-based in the command and kept
                                            ' zero-based. ESC "[5;10H" has its semicolon at 4, so
                                            ' the row is Mid(3, 1) = "5" less 1, which is 4.
                                            iP1 = Val(Mid(strESC_Cmd, 3, iSemi(1) - 3)) - 1 ' row

                                            ' The column text runs from after the semicolon to the
                                            ' final letter, "10H" here, which Val reads as 10, so
                                            ' the column is 9.
                                            iLCount = Val(Mid(strESC_Cmd, iSemi(1) + 1, InStr(iSemi(1) + 1, strESC_Cmd, strChar) - iSemi(1))) - 1    ' col

                                            iEnd = .GetLineFromCharIndex(.TextLength)

                                            If iP1 > iEnd Then

                                                ' always add a carriage return when past last
                                                ' row so that highlighting text will change background
                                                ' to entire row

                                                .SelectionStart = .TextLength

                                                .SelectionLength = 0

                                                ' Appends iP1 - iEnd + 1 line feeds, one more than
                                                ' needed to reach row iP1, as ESC[..B does.
                                                For iI = 1 To iP1 - iEnd + 1

                                                    .SelectedText = vbLf

                                                Next

                                            End If

                                            TP.RowNo = iP1

                                            iP2 = NextRowStart(TP.RowNo) - .GetFirstCharIndexFromLine(TP.RowNo) - 1 ' last char in row

                                            If iLCount > iP2 Then

                                                .SelectionStart = NextRowStart(TP.RowNo) - 1  ' start of next row -1
                                                .SelectionLength = 0
                                                .SelectedText = Space(iLCount - iP2)

                                            End If

                                            TP.ColNo = iLCount
                                            ' Here the caret goes straight to the new spot rather
                                            ' than through SetCursor.
                                            .SelectionStart = .GetFirstCharIndexFromLine(TP.RowNo) + TP.ColNo

                                            ReDim iSemi(0)

                                        End If

                                    Case J_CHAR

                                        Select Case Mid(strESC_Cmd, 3, 1)

                                            ' With no parameter, Mid returns the letter "J"
                                            ' itself, so ESC "[J" acts like ESC "[0J". Clearing
                                            ' runs from the caret to the end of the row at the
                                            ' box's bottom-left corner, so text below the visible
                                            ' area stays.
                                            Case "J", "0"
                                                Pos0.X = 0
                                                Pos0.Y = .Height
                                                iP2 = NextRowStart(.GetLineFromCharIndex(.GetCharIndexFromPosition(Pos0))) - 1 - .SelectionStart
                                                If iP2 > 0 Then
                                                    .SelectionLength = iP2
                                                    .SelectedText = ""
                                                End If

                                            Case "1" ' from cursor to beginning of display
                                                Pos0.X = 0
                                                Pos0.Y = 0
                                                iEnd = .SelectionStart
                                                .SelectionStart = .GetCharIndexFromPosition(Pos0)
                                                .SelectionLength = iEnd - .SelectionStart
                                                .SelectedText = ""

                                            ' Only the visible rows, from the top-left character
                                            ' to the end of the bottom-left one's row, are
                                            ' removed; text scrolled out of view remains.
                                            Case "2"
                                                Pos0.X = 0
                                                Pos0.Y = 0
                                                iP1 = .GetCharIndexFromPosition(Pos0)

                                                Pos0.X = 0
                                                Pos0.Y = .Height
                                                iP2 = NextRowStart(.GetLineFromCharIndex(.GetCharIndexFromPosition(Pos0))) - 1

                                                .SelectionStart = iP1
                                                .SelectionLength = iP2 - iP1
                                                .SelectedText = ""

                                        End Select

                                        ' DoEvents lets the box finish the deletion before TP is
                                        ' worked out again from wherever the caret now stands.
                                        Application.DoEvents()

                                        iLCount = .GetLineFromCharIndex(.SelectionStart)
                                        iCCount = .SelectionStart - .GetFirstCharIndexFromLine(iLCount)

                                        TP.ColNo = iCCount
                                        TP.RowNo = iLCount

                                    Case K_CHAR

                                        Select Case Mid(strESC_Cmd, 3, 1)

                                            Case "K", "0"

                                                ' cursor to end of line

                                                iP2 = NextRowStart(TP.RowNo) - _
                                                    .SelectionStart - 1

                                                ' Selects from the caret to the row's end, stopping
                                                ' before the row break. On the row "abcd", starting
                                                ' at 0 with the next row at 5 and the caret at
                                                ' column 1, iP2 = 5 - 1 - 1 = 3, so "bcd" goes.
                                                .SelectionLength = iP2

                                                .SelectedText = ""

                                            Case "1" ' from cursor to beginning of line

                                                iEnd = .GetFirstCharIndexOfCurrentLine
                                                ' The length is set before the start moves, and
                                                ' setting SelectionStart keeps that length, so the
                                                ' selection runs from the row start to the old
                                                ' caret.
                                                .SelectionLength = .SelectionStart - iEnd
                                                .SelectionStart = iEnd
                                                .SelectedText = ""


                                            Case "2"

                                                ' the entire line

                                                iEnd = .GetFirstCharIndexOfCurrentLine

                                                ' This is the row's length without its break; the
                                                ' last row has no break, so its length runs to
                                                ' TextLength.
                                                iP2 = .GetFirstCharIndexFromLine(TP.RowNo + 1)

                                                If iP2 < 0 Then ' last line of text

                                                    iP2 = .TextLength - iEnd

                                                Else

                                                    iP2 = iP2 - iEnd     'start 0 based; -1 end 0 based

                                                    iP2 = iP2 - 1

                                                End If

                                                .SelectionStart = iEnd
                                                .SelectionLength = iP2
                                                .SelectedText = ""

                                        End Select

                                        ' After any erase, TP is worked out again from the caret,
                                        ' which every case leaves at the start of what it erased.
                                        iLCount = .GetLineFromCharIndex(.SelectionStart)
                                        iCCount = .SelectionStart - .GetFirstCharIndexFromLine(iLCount)

                                        TP.ColNo = iCCount
                                        TP.RowNo = iLCount

                                    ' Parameters start at position 3. Their ends come from the
                                    ' semicolon table plus the final letter's position, so each
                                    ' pass reads from iCCount up to the next boundary.
                                    Case M_CHAR


                                        ' (ANSI color attribute command)

                                        FindSemi(strESC_Cmd)

                                        ' the final letter's position closes the last parameter
                                        ReDim Preserve iSemi(UBound(iSemi) + 1)
                                        iSemi(UBound(iSemi)) = Len(strESC_Cmd)

                                        ' ESC[m, with no parameter, has its letter at 3 and is
                                        ' skipped, so it doesn't reset the format.
                                        If iSemi(1) > 3 Then ' (three chars guaranteed in command: 2 lead & final escape char )

                                            iEnd = UBound(iSemi)

                                            iCCount = 3

                                            For iLCount = 1 To iEnd

                                                If iEnd > iLCount Then

                                                    ' For ESC "[1;31m" iSemi is {0, 4, 7}. The first
                                                    ' pass reads Mid(3, 3) = "1;3", which Val stops at
                                                    ' the semicolon, giving 1, which sets bold. iCCount
                                                    ' then becomes 5, and the second pass reads "31m" as
                                                    ' 31, a dark red foreground.
                                                    iP1 = Val(Mid(strESC_Cmd, iCCount, iSemi(iLCount + 1) - iSemi(iLCount)))

                                                    iCCount = iSemi(iLCount) + 1

                                                Else

                                                    iP1 = Val(Mid(strESC_Cmd, iCCount, iSemi(iLCount)))

                                                End If

                                                Select Case iP1

                                                    Case 0      ' set to normal

                                                        ' Reset takes the box's own ForeColor and BackColor.
                                                        ' The format is kept in SF, SFC and SBC and given to
                                                        ' the text inserted at the end of WriteDisp, which is
                                                        ' how attributes reach the characters that follow.
                                                        SFC = .ForeColor

                                                        SBC = .BackColor

                                                        iSelectedFontStyle = FontStyle.Regular

                                                        SFS = iSelectedFontStyle

                                                        SF = New Font(.Font, SFS)

                                                    Case 1 ' set font to bold

                                                        ' Each mask keeps the low byte less one bit,
                                                        ' clearing that style before adding it, so repeating
                                                        ' ESC[1m doesn't add Bold (1) twice and turn it into
                                                        ' Italic (2).
                                                        iSelectedFontStyle = iSelectedFontStyle And &HFE

                                                        iSelectedFontStyle = iSelectedFontStyle + FontStyle.Bold

                                                        SFS = iSelectedFontStyle

                                                        SF = New Font(.Font, SFS)

                                                    Case 4  ' set font to underline

                                                        ' Underline is 4, and &HFB clears it first for the
                                                        ' same reason.
                                                        iSelectedFontStyle = iSelectedFontStyle And &HFB

                                                        iSelectedFontStyle = iSelectedFontStyle + FontStyle.Underline

                                                        SFS = iSelectedFontStyle

                                                        SF = New Font(.Font, SFS)

                                                    ' Code 5 is taken as italic here.
                                                    Case 5  ' set font to italic

                                                        iSelectedFontStyle = iSelectedFontStyle And &HFD

                                                        iSelectedFontStyle = iSelectedFontStyle + FontStyle.Italic

                                                        SFS = iSelectedFontStyle

                                                        SF = New Font(.Font, SFS)

                                                    ' Reverse video swaps the box's own colours, not the
                                                    ' current SFC and SBC, so ESC[31;7m ends with the
                                                    ' box's back colour as the foreground.
                                                    Case 7     ' reverse video

                                                        SFC = .BackColor

                                                        SBC = .ForeColor

                                                    Case 8 ' hidden

                                                        SFC = .BackColor   ' simulate by making foreground color same as background color


                                                    ' Any code not listed, such as 2 or 39, changes
                                                    ' nothing.
                                                    Case 30 To 37, 40 To 47

                                                        If iP1 < 40 Then

                                                            SFC = TermConvertColor(iP1)

                                                        Else

                                                            SBC = TermConvertColor(iP1)

                                                        End If


                                                End Select

                                            Next

                                        End If

                                    ' ESC[s and ESC[u save and restore TP; ESC[u places the caret
                                    ' straight from the saved row and column.
                                    Case S_CHAR

                                        SP = TP

                                    Case U_CHAR

                                        TP = SP

                                        .SelectionStart = .GetFirstCharIndexFromLine(TP.RowNo) + TP.ColNo
                                        .SelectionLength = 0

                                End Select

                                ' Every final letter seen inside a sequence ends it and clears the
                                ' command, whether or not its case acted.
                                bESC_Seq = False
                                bESC_Rdy = False
                                strESC_Cmd = ""
                                strChar = ""

                            End If

                        ' Lowercase c and o, CAP_ON and CAP_OFF, neither act nor end a sequence;
                        ' they are shown as text either way, and inside a sequence the sequence
                        ' stays open.
                        Case CAP_ON, CAP_OFF

                        ' Any other character ends a pending sequence and drops it, but is still
                        ' displayed.
                        Case Else

                            If bESC_Seq Then
                                ' set bSEQ off if one of the following characters is entered

                                bESC_Seq = False
                                strESC_Cmd = ""

                            End If

                    End Select
                    ' if bESC_Seq = true then monitor for actual escape sequences
                    ' once detected, act on the sequence and unset the flag

                    strChars = strChars + strChar

                Next

                ' Under Option Strict Off the comparison binds first, and the pending length is
                ' And-ed with True (-1), so the insert runs only when text is waiting and no
                ' selection is active; with a selection of any length the text is not written.
                If strChars.Length And .SelectionLength = 0 Then

                    ' A CR is a row break, as on Windows, where the box keeps each row break as one
                    ' character; Mono's box breaks a row only at a line feed.
                    iP1 = .SelectionStart
                    ' CR LF becomes one LF, and a lone CR also becomes LF: "a" CR LF "b" CR "c"
                    ' goes in as "a" LF "b" LF "c".
                    .SelectedText = Replace(Replace(strChars, vbCrLf, vbLf), vbCr, vbLf)
                    iP2 = .SelectionStart

                    ' The run takes the format that ESC[..m set: Mono drops a format set on an empty
                    ' selection once text stands before the caret. Mono also puts text written after
                    ' a one-character run into the run before that one, so such a run takes its own
                    ' format again.
                    If iP1 = iRunEnd Then
                        ' When this insert starts right after a one-character run, that character
                        ' is selected again and given its stored format before the new run is
                        ' formatted.
                        .Select(iP1 - 1, 1)
                        FormatRun(RFC, RBC, RF)
                    End If
                    .Select(iP1, iP2 - iP1)
                    FormatRun(SFC, SBC, SF)
                    ' Only a one-character run records its end; a longer run sets -1.
                    iRunEnd = If(iP2 - iP1 = 1, iP2, -1)
                    RFC = SFC
                    RBC = SBC
                    RF = SF

                    ' The caret moves to the text's end and scrolls into view, and TP follows it,
                    ' so after any insert the cursor sits after the last character of the whole
                    ' text, not after the inserted run.
                    .Select(.TextLength - 1, 0)

                    .ScrollToCaret()

                    .SelectionStart = .TextLength

                    iEnd = .GetFirstCharIndexOfCurrentLine

                    TP.RowNo = .GetLineFromCharIndex(.SelectionStart)

                    TP.ColNo = .SelectionStart - iEnd

                End If

            End With

        End If

        On Error GoTo 0

        Exit Sub

L_ERR:

        MsgBox("error: " & Err.Description, vbOKOnly)

        rtfTerm.SelectionLength = 0

        Resume Next

    End Sub
    ' color constant to color
    Private Function TermConvertColor(ByVal _color As Integer) As Color

        ' yrgb holds blue, green and red at 0, 1 and 2, and FromArgb takes them in reverse as red,
        ' green, blue.
        Dim yrgb(2) As Integer

        ' 30 to 36 are half-intensity foregrounds and 37 is full white. 40 is mid gray (128), 41
        ' to 46 are full-intensity backgrounds, and 47 is light gray (192). Any other value leaves
        ' yrgb at zero and gives black.
        Select Case _color

            Case 30 '  black

                yrgb(0) = 0 : yrgb(1) = 0 : yrgb(2) = 0

            Case 31 '  red

                yrgb(0) = 0 : yrgb(1) = 0 : yrgb(2) = 128

            Case 32 '  green

                yrgb(0) = 0 : yrgb(1) = 128 : yrgb(2) = 0

            Case 33 '  yellow

                yrgb(0) = 0 : yrgb(1) = 128 : yrgb(2) = 128

            Case 34 '  blue

                yrgb(0) = 128 : yrgb(1) = 0 : yrgb(2) = 0

            Case 35 '  Magenta

                yrgb(0) = 128 : yrgb(1) = 0 : yrgb(2) = 128

            Case 36 '  Cyan

                yrgb(0) = 128 : yrgb(1) = 128 : yrgb(2) = 0

            Case 37 '  white

                yrgb(0) = 255 : yrgb(1) = 255 : yrgb(2) = 255

            Case 40 '  backgrounds       ' 40 to 47

                yrgb(0) = 128 : yrgb(1) = 128 : yrgb(2) = 128

            Case 41 '  red

                yrgb(0) = 0 : yrgb(1) = 0 : yrgb(2) = 255

            Case 42 '  green

                yrgb(0) = 0 : yrgb(1) = 255 : yrgb(2) = 0

            Case 43 '  yellow

                yrgb(0) = 0 : yrgb(1) = 255 : yrgb(2) = 255

            Case 44 '  blue

                yrgb(0) = 255 : yrgb(1) = 0 : yrgb(2) = 0

            Case 45 '  Magenta

                yrgb(0) = 255 : yrgb(1) = 0 : yrgb(2) = 255

            Case 46 '  Cyan

                yrgb(0) = 255 : yrgb(1) = 255 : yrgb(2) = 0

            Case 47 '  whitE

                yrgb(0) = 192 : yrgb(1) = 192 : yrgb(2) = 192


        End Select

        Return Color.FromArgb(yrgb(2), yrgb(1), yrgb(0))

        ' colorref is reverse of color - bgr

    End Function
    ' color constant to color
    Private Function ConvertColor(ByVal _color As Integer) As Color

        Dim yrgb(2) As Integer

        ' Indexes follow VELLENO_COLOR: 0 to 6 are at half intensity, 7 is light gray (192), 8 is
        ' gray (128), and 9 to 15 are at full intensity, so 1 gives blue 128 and 4 gives red 128.
        ' A value outside 0 to 15 gives black.
        Select Case _color

            Case 0        ' black  0

                yrgb(0) = 0 : yrgb(1) = 0 : yrgb(2) = 0

            Case 1 '  red 0

                yrgb(0) = 128 : yrgb(1) = 0 : yrgb(2) = 0

            Case 2 '  green 0

                yrgb(0) = 0 : yrgb(1) = 128 : yrgb(2) = 0

            Case 3 '  brown 0

                yrgb(0) = 128 : yrgb(1) = 128 : yrgb(2) = 0

            Case 4 '  blue 0

                yrgb(0) = 0 : yrgb(1) = 0 : yrgb(2) = 128

            Case 5 '  Magenta 0

                yrgb(0) = 128 : yrgb(1) = 0 : yrgb(2) = 128

            Case 6 '  Cyan 0

                yrgb(0) = 0 : yrgb(1) = 128 : yrgb(2) = 128

            Case 7 '  LGray 0

                yrgb(0) = 192 : yrgb(1) = 192 : yrgb(2) = 192

            Case 8 '  Gray 0

                yrgb(0) = 128 : yrgb(1) = 128 : yrgb(2) = 128

            Case 9 '  LRed 12

                yrgb(0) = 255 : yrgb(1) = 0 : yrgb(2) = 0

            Case 10 '  LGreen 0

                yrgb(0) = 0 : yrgb(1) = 255 : yrgb(2) = 0

            Case 11 '  LYellow 6

                yrgb(0) = 255 : yrgb(1) = 255 : yrgb(2) = 0

            Case 12 '  LBlue 1

                yrgb(0) = 0 : yrgb(1) = 0 : yrgb(2) = 255

            Case 13 '  LMagenta 5

                yrgb(0) = 255 : yrgb(1) = 0 : yrgb(2) = 255

            Case 14 '  LCyan 3

                yrgb(0) = 0 : yrgb(1) = 255 : yrgb(2) = 255

            Case 15 '  BrtWhite 7

                yrgb(0) = 255 : yrgb(1) = 255 : yrgb(2) = 255


        End Select

        Return Color.FromArgb(yrgb(2), yrgb(1), yrgb(0))

        ' colorref is reverse of color - bgr

    End Function
    ''' <summary>
    ''' iEvent is DATA_RECEIVED, PIN_CHANGED, ERROR_RECEIVED or COMM_ERROR; iEventType is the
    ''' SerialPort event type, an Err number, or COMM_EOT.
    ''' </summary>
    Public Event OnComm(ByVal iEvent As Integer, ByVal iEventType As Integer)
    Private Sub SerPort_DataReceived(ByVal sender As Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles SerPort.DataReceived

        ' OnComm(DATA_RECEIVED) is raised unless bit 1 of AutoProcess (Comm.) is set; then the
        ' control shows the bytes itself. SerialPort raises DataReceived, ErrorReceived and
        ' PinChanged on a worker thread, so OnComm handlers that touch the display must go through
        ' Disp.
        If (_iAutoProcess And 2) = 0 Then

            RaiseEvent OnComm(DATA_RECEIVED, e.EventType)

        Else

            ' Assigning Input to Disp drains the port and, since this runs off the UI thread,
            ' posts the bytes to WriteDisp.
            Disp = Input

        End If

    End Sub
    ''' <summary>
    ''' Runs on the UI thread every 20 ms, so OnComm handlers raised here may touch the display, and
    ''' Disp calls WriteDisp at once.
    ''' </summary>
    Private Sub tmrRxPoll_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrRxPoll.Tick

        If Not SerPort.IsOpen Then
            ' The timer stops itself once the port is closed; PortOpen starts it again on the next
            ' open.
            tmrRxPoll.Enabled = False
        ElseIf SerPort.BytesToRead > 0 Then
            If (_iAutoProcess And 2) = 0 Then
                ' The event type passed is always SerialData.Chars here.
                RaiseEvent OnComm(DATA_RECEIVED, System.IO.Ports.SerialData.Chars)
            Else
                Disp = Input
            End If
        End If

    End Sub
    ''' <summary>
    ''' Runs on a worker thread; e.EventType says which SerialError occurred.
    ''' </summary>
    Private Sub SerPort_ErrorReceived(ByVal sender As Object, ByVal e As System.IO.Ports.SerialErrorReceivedEventArgs) Handles SerPort.ErrorReceived

        RaiseEvent OnComm(ERROR_RECEIVED, e.EventType)

    End Sub
    ''' <summary>
    ''' Runs on a worker thread; e.EventType names the pin that changed.
    ''' </summary>
    Private Sub SerPort_PinChanged(ByVal sender As Object, ByVal e As System.IO.Ports.SerialPinChangedEventArgs) Handles SerPort.PinChanged

        RaiseEvent OnComm(PIN_CHANGED, e.EventType)

    End Sub

    ''' <summary>
    ''' Copies the box text into the control's own Text property.
    ''' </summary>
    Private Sub rtfTerm_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        ' rtfTerm is always invisible so doesn't matter what event is generated
        ' here.  We'll use it to convert to Comm control.
        ' this value changes each time RICHTEXTBOX.TEXT is changed

        Me.Text = rtfTerm.Text

    End Sub

    ''' <summary>
    ''' Matches ReadPos, so that its BeginInvoke can run it for CursorRow and CursorColumn.
    ''' </summary>
    Public Delegate Function ReadPosDelegate(ByVal rowcol As Boolean) As Integer

    ''' <summary>
    ''' A zero-based row and column in rtfTerm, the unit that TP, SP, SSP, SEP and SetCursor work
    ''' in.
    ''' </summary>
    Public Structure CURPOS
        Public RowNo As Integer
        Public ColNo As Integer
    End Structure
End Class
