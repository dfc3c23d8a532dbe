' Performs single expedited CANopen SDO reads and writes against one node and decodes the reply.
' Each direct call sends a request, waits for one message, and then either extracts the value or
' detects an abort. The extractor counts mismatched replies on the form and logs them. Return
' codes are 0 for a matching reply, 1 for a reply to another object, 2 for an unexpected command
' byte and 4 for an abort.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
Imports VB = Microsoft.VisualBasic
Module Module2

  Public Function Extract_Value_From_Msg_If_Match_CobId_Idx_SubIdx(ByRef Msg As TCLightMsg, ByRef cobid As Object, ByRef Index As Object, ByRef SubIndex As Object, ByRef NumSigned As Boolean, ByRef RetValue As Object) As Object
    Dim msgid
    Dim msgindex
    Dim msgsubindex
    Dim RetCode
    msgid = Msg.ID
    msgindex = Msg.DATA(2) * 256 + Msg.DATA(1)
    msgsubindex = Msg.DATA(3)
    RetCode = 0

    ' &H43, &H4B and &H4F are expedited upload responses carrying 4, 2 and 1 data bytes, and &H80
    ' is an SDO abort.
    If Msg.DATA(0) = &H43 Or Msg.DATA(0) = &H4B Or Msg.DATA(0) = &H4F Then
      If msgid = cobid And msgindex = Index And msgsubindex = SubIndex Then
        RetCode = 0
        RetValue = Convert_d4to7_Value(Msg, NumSigned)
      Else
        RetCode = 1
        RetValue = 0
      End If
    Else
      If Msg.DATA(0) = &H80 Then
        RetCode = 4
        RetValue = 0
      Else
        RetCode = 2
        RetValue = 0
      End If
    End If
    If RetCode = 2 Or RetCode = 1 Then
      glbWrongIndexReply = glbWrongIndexReply + 1
      Form1.LblWrngIndx.Text = glbWrongIndexReply
      Display_Line("Err=Mismatch" & ", " & "ExpIndex =" _
      & fHex(Index, 2) & "h" & Trim$(Str$(SubIndex)) & ", " & "ActIndex =" _
      & fHex(msgindex, 2) & "h" & Trim$(Str$(msgsubindex)))
    End If
    Extract_Value_From_Msg_If_Match_CobId_Idx_SubIdx = RetCode
  End Function

  Public Function Convert_d4to7_Value(ByRef Msg As TCLightMsg, ByRef NumSigned As Boolean) As Object
    Dim nn
    Dim Value
    Dim SignExtend
    Dim SignByte
    SignExtend = False
    ' Bits 2-3 of the command byte count the unused data bytes, so &H4B gives 4 - 8/4 = 2 bytes.
    SignByte = (4 - (Msg.DATA(0) And &HC) / 4)
    Value = 0
    ' Assembles little-endian from the highest byte down: DATA(5)=&HFF and DATA(4)=&HFE give
    ' 65534, which becomes 65534 - 65536 = -2 when NumSigned is set.
    For nn = SignByte To 1 Step -1
      Value = Value * 256 + Msg.DATA(nn + 3)
      If nn = SignByte Then
        If Msg.DATA(nn + 3) And &H80 Then
          If NumSigned Then
            SignExtend = True
          End If
        End If
      End If
    Next nn
    If SignExtend Then
      Value = Value - 256 ^ SignByte
    End If
    Convert_d4to7_Value = Value
  End Function
  Public Function Read_Index_Direct(ByRef bScript As Boolean, ByRef NodeId As Object, ByRef Index As Object, ByRef SubIndex As Object, ByRef TimeoutMs As Object, ByRef NumSigned As Boolean, ByRef vValue As Object) As Object
    Dim RetCode
    Dim Msg As TCLightMsg
    RetCode = CAN_Tx_SDO_Request_Read(NodeId, Index, SubIndex, bScript)
    RetCode = CAN_Read_Msg_Or_Timeout(TimeoutMs, Msg)
    If RetCode = False Then
      If bScript Then Script_Check_And_Display(1, "<< ", Msg, Timer)
      ' 1408 is &H580, the SDO response COB-ID base, so only replies from this node match.
      RetCode = Extract_Value_From_Msg_If_Match_CobId_Idx_SubIdx(Msg, 1408 + NodeId, Index, SubIndex, NumSigned, vValue)
    End If
    Read_Index_Direct = RetCode
  End Function

  Public Function Write_Index_Direct(ByRef bScript As Boolean, ByRef NodeId As Object, ByRef Index As Object, ByRef SubIndex As Object, ByRef TimeoutMs As Object, ByRef vValue As Object, ByRef DataLen As Object) As Object
    Dim RetCode
    Dim Msg As TCLightMsg
    RetCode = CAN_Tx_SDO_Request_Write(NodeId, Index, SubIndex, vValue, DataLen)
    RetCode = CAN_Read_Msg_Or_Timeout(TimeoutMs, Msg)
    If RetCode = 0 Then
      If bScript Then Script_Check_And_Display(1, "<< ", Msg, Timer)
      ' A reply that is not an abort is treated as success without checking its index or subindex.
      If Msg.DATA(0) = &H80 Then RetCode = 4
    End If
    Write_Index_Direct = RetCode
  End Function

  Public Function ExpectVsActual(ByRef ln, ByRef expect, ByRef actual, ByRef desc) As Object
    Dim Msg As String
    Dim ln2
    Dim PassFail As String
    If expect = actual Then
      PassFail = " Pass: "
    Else
      PassFail = " Fail: "
    End If
    Msg = VB6.Format(ln, "### ") & PassFail _
        & "Expect =" & VB6.Format(expect) & ", Actual =" & VB6.Format(actual)
    ' Pads the text to column 50 so descriptions line up, and longer text gets no padding.
    ln2 = 50 - Len(Msg)
    If ln2 < 0 Then ln2 = 0
    Msg = Msg & Space$(ln2) & desc & vbCrLf
    ExpectVsActual = Msg
  End Function

End Module
