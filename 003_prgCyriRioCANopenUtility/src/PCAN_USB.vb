Imports System.Runtime.InteropServices
Imports System.Text

Public Class PCAN_USB
    ''' <summary>
    ''' Flag values combine, so an extended remote frame is MSGTYPE_EXTENDED Or MSGTYPE_RTR =
    ''' &amp;H3.
    ''' </summary>
    <Flags()> _
    Public Enum MsgTypes As Integer
        MSGTYPE_STANDARD = &H0
        MSGTYPE_RTR = &H1
        MSGTYPE_EXTENDED = &H2
        MSGTYPE_STATUS = &H80
    End Enum

    ''' <summary>
    ''' Pack:=1 lays the fields out as 4+1+1+8 = 14 bytes with no padding. Field order and sizes
    ''' must match the driver's message structure.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential, Pack:=1)> _
    Public Structure TPCANMsg
        Dim ID As Integer                ' 11/29 bit code
        Dim MSGTYPE As Byte              ' bits of MSGTYPE_*
        Dim LEN As Byte                  ' count of data bytes (0..8)
        ''' <summary>
        ''' Always marshaled as exactly 8 bytes whatever LEN holds. LEN says how many of them are
        ''' meaningful.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=8)> Dim DATA As Byte()
    End Structure

    ''
    ''   bits of 'MSGTYPE':
    ''         standard frame, or
    ''         remote request frame, or
    ''         extended frame

    Public Const CAN_INIT_TYPE_EX As Integer = 1
    ''' <summary>
    ''' Selects 11-bit standard frames, which the form always uses when probing.
    ''' </summary>
    Public Const CAN_INIT_TYPE_ST As Integer = 0

    ''' <summary>
    ''' The 11-bit limit is 2047. Extended IDs use 29 bits, up to 536870911.
    ''' </summary>
    Public Const CAN_MAX_STANDARD_ID As Integer = &H7FF
    Public Const CAN_MAX_EXTENDED_ID As Integer = &H1FFFFFFF

    ''' <summary>
    ''' These are passed to Init as a Short. The largest, &amp;H7F7F (32639), still fits.
    ''' </summary>
    Public Const CAN_BAUD_1M As Integer = &H14     ' 1 Mbit/sec
    Public Const CAN_BAUD_500K As Integer = &H1C   ' 500 kBit/sec
    Public Const CAN_BAUD_250K As Integer = &H11C  ' 250 kBit/sec
    Public Const CAN_BAUD_125K As Integer = &H31C  ' 125 kBit/sec
    Public Const CAN_BAUD_100K As Integer = &H432F ' 100 kBit/sec
    Public Const CAN_BAUD_50K As Integer = &H472F  ' 50 kBit/sec
    Public Const CAN_BAUD_20K As Integer = &H532F  ' 20 kBit/sec
    Public Const CAN_BAUD_10K As Integer = &H672F  ' 10 kBit/sec
    Public Const CAN_BAUD_5K As Integer = &H7F7F   ' 5 kBit/sec

    '   possible baudrates are defined in <PCAUSBSP.H>


    Public Const CAN_ERR_OK As Integer = &H0            '   no error
    ''' <summary>
    ''' Each error code is a single bit, and Status can return several at once, e.g. BUSLIGHT Or
    ''' BUSOFF = &amp;H14. Test individual bits with And.
    ''' </summary>
    Public Const CAN_ERR_XMTFULL As Integer = &H1       '   transmit buffer overflow/full
    Public Const CAN_ERR_OVERRUN As Integer = &H2       '   CAN controller was read to late
    Public Const CAN_ERR_BUSLIGHT As Integer = &H4      '   bus error: error counter limit reached
    Public Const CAN_ERR_BUSHEAVY As Integer = &H8      '   bus error: error counter limit reached
    Public Const CAN_ERR_BUSOFF As Integer = &H10       '   bus error: 'bus off' state entered
    Public Const CAN_ERR_QRCVEMPTY As Integer = &H20    '   receive queue is empty
    Public Const CAN_ERR_QOVERRUN As Integer = &H40     '   receive queue was read too late
    Public Const CAN_ERR_QXMTFULL As Integer = &H80     '   transmit queue is full
    Public Const CAN_ERR_REGTEST As Integer = &H100     '   test of controllers registers failed
    Public Const CAN_ERR_NOVXD As Integer = &H200       '   can't find Win9x VxD
    Public Const CAN_ERR_RESOURCE As Integer = &H2000          '   can't create resource
    Public Const CAN_ERR_ILLPARAMTYPE As Integer = &H4000      '   illegal paramater
    Public Const CAN_ERR_ILLPARAMVAL As Integer = &H8000       '   illegal paramater value
    Public Const CAN_ERRMASK_ILLHANDLE As Integer = &H1C00     '   mask for all handle errors
    ''' <summary>
    ''' Evaluates to &amp;H1C.
    ''' </summary>
    Public Const CAN_ERR_ANYBUSERR As Integer = (CAN_ERR_BUSLIGHT Or CAN_ERR_BUSHEAVY Or CAN_ERR_BUSOFF)


    ''  standard return value
    <DllImport("PCAN_USB.dll", EntryPoint:="CAN_Init")> _
    Public Shared Function Init(ByVal BTR0BTR1 As Short, ByVal CANMsgtype As Integer) As Integer
    End Function

    <DllImport("PCAN_USB.dll", EntryPoint:="CAN_Close")> _
    Public Shared Function Close() As Integer
    End Function

    <DllImport("PCAN_USB.dll", EntryPoint:="CAN_Status")> _
    Public Shared Function Status() As Integer
    End Function

    ''' <summary>
    ''' ByRef only passes the address here, and the driver reads the frame from it.
    ''' </summary>
    <DllImport("PCAN_USB.dll", EntryPoint:="CAN_Write")> _
    Public Shared Function Write(ByRef msg As TPCANMsg) As Integer
    End Function

    ''' <summary>
    ''' ByRef passes the structure's address so the driver can fill it in. DATA comes back as a new
    ''' 8-byte array.
    ''' </summary>
    <DllImport("PCAN_USB.dll", EntryPoint:="CAN_Read")> _
    Public Shared Function Read(ByRef msg As TPCANMsg) As Integer
    End Function

    ''  extended return value

    ' Returns an implementation specific information on the PCAN driver. 
    ' The function writes a null terminated string into the buffer
    ' Parameters:
    '	pBuffer: Buffer for the text (should be at least 256 Byte long
    ' Returns:
    ' Length of text/error code (see error code constants) 
    <DllImport("PCAN_USB.dll", EntryPoint:="CAN_VersionInfo")> _
    Public Shared Function VersionInfo(ByVal buffer As StringBuilder) As Integer
    End Function

    ' Parameters:
    '	distributorcode, PCAN_USB distributor number
    '	codename, none defined yet, should be set to zero 
    ' Returns:
    ' Length of text/error code (see error code constants)
    <DllImport("PCAN_USB.dll", EntryPoint:="CAN_SpecialFunktion")> _
    Public Shared Function SpecialFunktion(ByVal distributorcode As Long, ByVal codenumber As Integer) As Integer
    End Function

    ' Resets the client connection.
    '
    ' Parameters:
    '	none 
    ' Returns:
    ' Length of text/error code (see error code constants) 
    <DllImport("PCAN_USB.dll", EntryPoint:="CAN_ResetClient")> _
    Public Shared Function ResetClient() As Integer
    End Function

    ' Parameters:
    '	FromID, defines the lower bound of the range to be deleted
    '	ToID, defines the upper bound of the range to be deleted
    '	Type, deletes either only extended (2) or only standard 11 bit (1) id's
    ' this function modifies the filterlist, meaning that after a ResetFilter you
    ' will get no Can messages. this function works only with the NT and 2000 driver
    ' reason: on win9x only short ID's are supported in hardware, meaning that we work
    ' working with the short id length in software
    ' if this is the first MsgFilter call, all the other ID's/ID ranges are set to blocked
    <DllImport("PCAN_USB.dll", EntryPoint:="CAN_MsgFilter")> _
    Public Shared Function MsgFilter(ByVal FromID As UInt32, ByVal ToID As UInt32, ByVal Type As Integer) As Integer
    End Function


    'sets all filter entries ID to pass through
    <DllImport("PCAN_USB.dll", EntryPoint:="CAN_ResetFilter")> _
    Public Shared Function ResetFilter() As Integer
    End Function

    '	Parameters:
    '		DevNum, Desired bus number (1-63)
    ' Returns:
    ' Error code:
    '	ERR_ILL_DEV,   device is not connected to the bus
    '	ERR_OK,        no error occurred 
    'Selects one device if PCAN-USB connected to the bus.
    '	This function is optional, but if you use more than
    '	one PCAN-USB you must use this function to define
    '	which device you want to use.
    '	After calling SetUSBDeviceNr all following function calls
    '	(of this application) refer to this device.
    '	Default: If you didn't call SetUSBDeviceNr the first device
    '   is used which is reachable in the driver's chain. 
    <DllImport("PCAN_USB.dll", EntryPoint:="SetUSBDeviceNr")> _
    Public Shared Function SetUSBDeviceNr(ByVal DevNum As Long) As Integer
    End Function

    ' Returns:
    ' Error code:
    '	ERR_ILL_DEV,   device is not connected to the bus
    '	ERR_OK,        no error occurred 
    'Gives back the USB device number of that device which is
    '	the next in the driver chain.
    <DllImport("PCAN_USB.dll", EntryPoint:="GetUSBDeviceNr")> _
    Public Shared Function GetUSBDeviceNr(ByRef DevNum As Long) As Integer
    End Function


End Class
