''' <summary>
''' Managed copy of a driver CAN frame. One constructor allocates an empty 8-byte payload, the other
''' copies a received TPCANMsg, and Fill writes the fields back for sending; DATA is assigned by
''' reference, not copied byte by byte.
''' </summary>
Public Class TCLightMsg
    Public ID As Integer                ' 11/29 bit code
    Public MsgType As PCAN_USB.MsgTypes ' bits of MSGTYPE_*
    Public Len As Byte                  ' count of data bytes (0..8)
    Public DATA As Byte()

    Public Sub New()
        DATA = DirectCast(Array.CreateInstance(GetType(Byte), 8), Byte())
    End Sub

    Public Sub New(ByVal Msg As PCAN_USB.TPCANMsg)
        ID = Msg.ID
        MsgType = CType(Msg.MSGTYPE, PCAN_USB.MsgTypes)
        Len = Msg.LEN
        DATA = Msg.DATA
    End Sub

    Public Sub Fill(ByRef Msg As PCAN_USB.TPCANMsg)
        Msg.ID = ID
        Msg.LEN = Len
        Msg.MSGTYPE = CType(MsgType, Byte)
        Msg.DATA = DATA
    End Sub

End Class
