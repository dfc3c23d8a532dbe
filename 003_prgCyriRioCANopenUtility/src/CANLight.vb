''' <summary>
''' Result of the CANLight wrapper; the values are PCAN_USB's CAN_ERR_* codes.
''' </summary>
Public Enum CANResult
    ERR_OK = PCAN_USB.CAN_ERR_OK
    ERR_QRCVEMPTY = PCAN_USB.CAN_ERR_QRCVEMPTY
End Enum

Public Class CANLight

    ''' <summary>
    ''' Reads one frame from the driver queue; Msg is replaced even when the result is
    ''' ERR_QRCVEMPTY, so callers must check the returned code first.
    ''' </summary>
    Public Shared Function Read(ByRef Msg As TCLightMsg) As CANResult
        Try
            Dim RcvMsg As New PCAN_USB.TPCANMsg()
            Dim Ret As CANResult

            Ret = CType(PCAN_USB.Read(RcvMsg), CANResult)
            Msg = New TCLightMsg(RcvMsg)

            Return Ret

        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Function

    ''' <summary>
    ''' Copies the fields into a driver structure and returns the transmit code cast to CANResult.
    ''' </summary>
    Public Shared Function Write(ByVal MsgToSend As TCLightMsg) As CANResult
        Try
            Dim Msg As New PCAN_USB.TPCANMsg()

            MsgToSend.Fill(Msg)

            Return CType(PCAN_USB.Write(Msg), CANResult)

        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Function

End Class
