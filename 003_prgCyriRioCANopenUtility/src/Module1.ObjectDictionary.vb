' Holds the CAN package, queue and object dictionary entry structures, along with helpers for
' firmware-dependent index checks, text file sections and the user data folder. Text files are
' read into a string array starting at element 1. Form sections lie between "[Start]FormN" and
' "[End]FormN" marker lines, and parameters are edited in place after their "=" sign.
' Read_tGlbObjDict expects tGlbObjDict sorted ascending by indexx100.
Option Strict Off
Option Explicit On

Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic.Compatibility
Imports VB = Microsoft.VisualBasic

Partial Module Module1

  <StructLayout(LayoutKind.Sequential, Pack:=1)> _
  Public Structure CANpkg
    Dim Msg As TCLightMsg
    Dim tTime As Single
    Public Sub Initialize()
      Msg = New TCLightMsg()
    End Sub
  End Structure

  <StructLayout(LayoutKind.Sequential, Pack:=1)> _
  Public Structure CANque
    Dim que() As CANpkg
    Dim In_Renamed As Byte
    Dim Ot As Byte
    ''' <summary>
    ''' que stays Nothing until Initialize runs, and ReDim que(15) gives 16 slots, 0 through 15.
    ''' </summary>
    Public Sub Initialize()
      ReDim que(15)
    End Sub
  End Structure

  Public Structure typObjDict
    Dim indexx100 As Integer
    Dim SubIndex As Short
    Dim Stype As Short
    Dim RxTime As Single
    Dim Result As Object
    Dim RxNew As Boolean
  End Structure

  ''' <summary>
  ''' Starts valid and clears the flag for each index added after the reported firmware version. The
  ''' blocks are cumulative and compare versions as strings, so for "V5.30" the index &amp;H2007 and
  ''' &amp;H2002 sub 4 both return False.
  ''' </summary>
  Public Function bIndexAndSubValid(ByRef wIndex As Object, ByRef bSubIdx As Object) As Object
    Dim bValid As Boolean
    bValid = True
    If glbAppSoftVer <= "V5.27" Then
      Select Case wIndex
        Case &H2004, &H2006, &H2020, &H2022, &H2211, &H2212, &H6062, &H6065, &H6066, &H6068, &H606C, &H607C, &H60F8, &H6502
          bValid = False
      End Select
    End If
    If glbAppSoftVer < "V5.29" Then
      Select Case wIndex
        Case &H2031, &H2032, &H2033, &H5007, &H5008, &H5010, &H5301, &H6007
          bValid = False
      End Select
    End If
    If glbAppSoftVer < "V5.33" Then
      Select Case wIndex
        Case &H2007, &H2008, &H2018, &H2030, &H2034, &H2035, &H2098, &H501S, &H522D, &H5231, &H5090, &H608F, &H6092
          bValid = False
      End Select
      If wIndex = &H2002 And bSubIdx = 4 Then bValid = False
    End If
    If glbAppSoftVer < "V5.35" Then
      Select Case wIndex
        Case &H2036
          bValid = False
      End Select
    End If
    If glbAppSoftVer < "V5.37" Then
      Select Case wIndex
        Case &H2037, &H5009, &H6084, &H6085
          bValid = False
      End Select
    End If
    If glbAppSoftVer < "V5.41" Then
      Select Case wIndex
        Case &H5302
          bValid = False
      End Select
    End If
    If glbAppSoftVer < "V5.43" Then
      Select Case wIndex
        Case &H2504
          bValid = False
      End Select
      If wIndex = &H2008 And bSubIdx = 2 Then bValid = False
    End If
    bIndexAndSubValid = bValid
  End Function

  Public Sub Replace_Parameter(ByRef aa() As String, ByVal strForm As String, ByVal strParam As String, ByRef strNewInfo As String)
    Dim nn As Integer
    Dim bHasForm As Boolean
    Dim pos As Integer
    Dim s As String

    bHasForm = False
    nn = 0
    ' Scans at most elements 0 to 99, first for the line holding "[Start]" plus the form name,
    ' then onward for a line whose first 8 characters equal strParam.
    While Not bHasForm And nn < 99
      If InStr(aa(nn), "[Start]" & strForm) > 0 Then
        Do
          nn = nn + 1
          If Left$(aa(nn), 8) = strParam Then bHasForm = True
        Loop Until bHasForm Or nn >= 99
      Else
        nn = nn + 1
      End If
    End While

    'found field and replace it with new information
    If bHasForm Then
      ' Keeps everything up to and including the "=" and replaces the rest, so "Param001=5"
      ' becomes "Param001=" plus strNewInfo.
      pos = InStr(aa(nn), "=")
      s = Left$(aa(nn), pos) & strNewInfo
      aa(nn) = s
    End If

  End Sub

  Public Sub Load_File_Into_Array(ByRef FileName As String, ByRef aa() As String, ByRef RetLenAA As Object, ByRef bLoadError As Object)
    Dim FileNum
    Dim FileSize
    Dim nn
    ' bLoadError stays True unless every line is read, and the handler label is also reached on
    ' success, so the file is closed on both paths.
    bLoadError = True
    RetLenAA = 0
    On Error GoTo ErrHandler
    FileNum = FreeFile()
    FileOpen(FileNum, FileName, OpenMode.Input, OpenAccess.Read)
    FileSize = LOF(FileNum)
    nn = 0
    Do While Not EOF(FileNum)
      nn = nn + 1
      ' Lines go into aa(1) onward, so aa(0) is unused and RetLenAA is the last filled index; the
      ' caller must size aa.
      aa(nn) = LineInput(FileNum)
    Loop
    RetLenAA = nn
    bLoadError = False
ErrHandler:
    FileClose(FileNum)
  End Sub

  Public Sub Xfer_To_FileNum_Form_Info(ByRef FileNum As Object, ByRef aa() As String, ByRef FormNumStart As Object, ByRef FormNumEnd As Object, ByRef LenAA As Object, ByRef bPrintError As Object)
    Dim FormNum
    Dim bFound
    Dim nn
    bPrintError = True
    On Error GoTo ErrHandler
    For FormNum = FormNumStart To FormNumEnd
      If LenAA > 0 Then
        bFound = False
        nn = 0
        Do
          nn = nn + 1
          ' Copies lines from the start marker through the matching end marker, which is printed
          ' before the loop stops, and a blank line follows each form.
          If aa(nn) = "[Start]Form" & VB6.Format(FormNum) Then bFound = True
          If bFound Then PrintLine(FileNum, aa(nn))
        Loop Until nn >= LenAA Or aa(nn) = "[End]Form" & VB6.Format(FormNum)
        PrintLine(FileNum, "")
      End If
    Next FormNum
    bPrintError = False
    Exit Sub
ErrHandler:
    FileClose(FileNum)
  End Sub

  Public Function Read_tGlbObjDict(ByRef Index, ByRef SubIndex) As Boolean
    'assumes tGlbObjDict() is sorted in ascending order by index.
    Dim bFound As Object
    Dim p As Object
    Dim p_Lwr As Object
    Dim p_Upr As Object
    bFound = False
    p_Lwr = 0
    p = 150
    p_Upr = 300
    ' Bisects positions 0 to 300 from 150 and compares only Index with indexx100; it stops on a
    ' match, or returns False once p reaches p_Lwr or p_Upr.
    Do Until bFound Or p_Lwr = p Or p_Upr = p
      If Index > tGlbObjDict(p).indexx100 Then
        p_Lwr = p
        p = Fix((p + p_Upr + 1) / 2)
      End If
      If Index < tGlbObjDict(p).indexx100 Then
        p_Upr = p
        p = Fix((p + p_Lwr) / 2)
      End If
      If Index = tGlbObjDict(p).indexx100 Then
        bFound = True
      End If
    Loop
    Read_tGlbObjDict = bFound
  End Function

  Function strGetAndOrEstablish_AppUserDataLocation() As String
    Dim strTemp As String
    strTemp = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
    If Err.Number > 0 Then MsgBox(Err.Description, , "error")
    ' Builds the per-user application data path and creates the folder on first use, so callers
    ' can write there directly.
    strTemp = IO.Path.Combine(strTemp, "Example Motion", "CANopen")
    If Not FileIO.FileSystem.DirectoryExists(strTemp) Then
      FileIO.FileSystem.CreateDirectory(strTemp)
    End If
    strGetAndOrEstablish_AppUserDataLocation = strTemp
  End Function

  Public Sub Main()
    Application.Run(frmCyriRioCANopenIntLIGHT)
  End Sub

End Module
