''' <summary>
''' Shared state of the configurator: the drive's parameters, the serial settings and the lookup
''' tables. For each mnemonic XX the drive's value is xXX, the pending value xXXnew, the default
''' xXXdef and the value before the last write xXXprev.
''' </summary>
Module modAccuStep

    '### =========== Serial and protocol state ============================================
    Public iTimed_Out As Integer
    Public iMsgTerm As Integer = 13                 'CR; LF in party mode
    Public lBaud As Long
    Public parParity As Parity
    Public iDataBits As Integer
    Public stpStopBits As StopBits
    Public encEncoding As System.Text.Encoding
    Public lngPortTimeOut As Long
    Public blnCKenb As Boolean = False              'checksum mode
    Public blnHeartBeat As Boolean = False
    Public blnInInterrupt As Boolean = False        'True while the heartbeat pulse runs
    Public strCyriRioStat As String
    Public strSend2ScptDbg As String                'last raw reply
    Public Const vbAck As String = Chr(6)
    Public Const vbNak As String = Chr(21)

    '### =========== Program state ========================================================
    Public strInstDir As String
    Public blnFactory As Boolean = False
    Public strCMDline As String
    Public strUpgd_File As String = ""
    Public iApplicationIndex As Integer
    Public lngHistoryTime As Long
    Public blnAutoScaleLive As Boolean
    Public clrPlotBackColor As Color
    Public clrPlotPlotColor As Color
    Public blnDPscan As Boolean = False
    Public clrLBLscanColor As Color = Color.DarkGreen
    Public clrLBLdefColor As Color = SystemColors.ControlText
    Public blnHideProgBar As Boolean
    Public intPress As Integer
    Public blnMForce As Boolean = False
    Public strCurAppVer As String
    Public blnHasENC, blnMDM, blnMDO, blnMDT, blnMDV, blnCWvalid, blnCAduelArg As Boolean
    Public iAI, iLR, iST, iT, intLL As Integer
    Public iPW1, iPW2, iPW3, iPW4 As Integer
    Public iOPT1, iOPT2, iOPT3 As Integer
    Public strAV, strBV As String
    Public MAXPOWER As Integer = 8                  'bits shown by Dec2Bin

    '### =========== Parameters: current, default, new, previous ==========================
    Public iAA As Short, iAAdef As Short = 10, iAAnew, iAAprev As Short
    Public iAC As Short, iACdef As Short = 512, iACnew, iACprev As Short
    Public iAD, iADdef, iADnew, iADprev As Short
    Public iAF As Short, iAFdef As Short = 1023, iAFnew, iAFprev As Short
    Public iAM, iAMdef, iAMnew, iAMprev As Short
    Public iAS, iASdef, iASnew, iASprev As Short
    Public iCB, iCBdef, iCBnew, iCBprev As Short
    Public iCE As Short, iCEdef As Short = 1, iCEnew, iCEprev As Short
    Public iCI, iCIdef, iCInew, iCIprev As Short
    Public iCK, iCKdef, iCKnew, iCKprev As Short
    Public iCM, iCMdef, iCMnew, iCMprev As Short
    Public iCW, iCWdef, iCWnew, iCWprev As Short
    Public iDD, iDDdef, iDDnew, iDDprev As Short
    Public iDE, iDEdef, iDEnew, iDEprev As Short
    Public iDG, iDGdef, iDGnew, iDGprev As Short
    Public iEA As Short, iEAdef As Short = 1, iEAnew, iEAprev As Short
    Public iEL As Short, iELdef As Short = 1000, iELnew, iELprev As Short
    Public iEM, iEMdef, iEMnew, iEMprev As Short
    Public iES As Short, iESdef As Short = 1, iESnew, iESprev As Short
    Public iFE, iFEdef, iFEnew, iFEprev As Short
    Public iFM, iFMdef, iFMnew, iFMprev As Short
    Public iFX, iFXdef, iFXnew, iFXprev As Short
    Public iHC As Short, iHCdef As Short = 5, iHCnew, iHCprev As Short
    Public iIA, iIAdef, iIAnew, iIAprev As Short
    Public iID, iIDdef, iIDnew, iIDprev As Short
    Public iMM As Short, iMMdef As Short = 1, iMMnew, iMMprev As Short
    Public iMSEL As Short, iMSELdef As Short = 256, iMSELnew, iMSELprev As Short
    Public iO1, iO1def, iO1new, iO1prev As Short
    Public iO2, iO2def, iO2new, iO2prev As Short
    Public iPY, iPYdef, iPYnew, iPYprev As Short
    Public iQD, iQDdef, iQDnew, iQDprev As Short
    Public iRC As Short, iRCdef As Short = 25, iRCnew, iRCprev As Short
    Public iSD, iSDdef, iSDnew, iSDprev As Short
    Public iSP As Short, iSPdef As Short = 1, iSPnew, iSPprev As Short
    Public iVF, iVFdef, iVFnew, iVFprev As Short
    Public iWT As Short, iWTdef As Short = 80, iWTnew, iWTprev As Short
    Public iCA, iCAdef, iCAprev As Short
    Public iCA2, iCA2def, iCA2prev As Short
    Public iCC, iCCdef, iCCprev As Short
    Public iTQ, iTQnew, iTQprev As Short
    Public iMV, iMVprev As Short
    Public iVC, iVCprev As Short

    Public intA As Integer, intAdef As Integer = 1000000, intAnew, intAprev As Integer
    Public intAO, intAOdef, intAOnew, intAOprev As Integer
    Public intBD As Integer, intBDdef As Integer = 96, intBDnew, intBDprev As Integer
    Public intD As Integer, intDdef As Integer = 1000000, intDnew, intDprev As Integer
    Public intHT As Integer, intHTdef As Integer = 500, intHTnew, intHTprev As Integer
    Public intLD, intLDdef, intLDnew, intLDprev As Integer
    Public intLG, intLGdef, intLGnew, intLGprev As Integer
    Public intMF As Integer, intMFdef As Integer = 50000, intMFnew, intMFprev As Integer
    Public intSL, intSLdef, intSLnew, intSLprev As Integer
    Public intSS, intSSdef, intSSnew, intSSprev As Integer
    Public intVI As Integer, intVIdef As Integer = 1000, intVInew, intVIprev As Integer
    Public intVM As Integer, intVMdef As Integer = 768000, intVMnew, intVMprev As Integer
    Public intV, intVprev As Integer

    Public lngC1, lngC1def, lngC1new, lngC1prev As Long
    Public lngC2, lngC2def, lngC2new, lngC2prev As Long

    Public u16LT As UShort, u16LTdef As UShort = 500, u16LTnew, u16LTprev As UShort
    Public u16MT, u16MTdef, u16MTnew, u16MTprev As UShort
    Public u16CT As UShort, u16CTdef As UShort = 2, u16CTprev As UShort

    Public strDN As String, strDNdef As String = "!", strDNnew, strDNprev As String
    Public strMU As String, strMUdef As String = "0", strMUnew, strMUprev As String
    Public strOPT As String, strOPTdef As String = "", strOPTnew, strOPTprev As String
    Public strPW As String, strPWdef As String = "", strPWnew, strPWprev As String
    Public strPN, strPNnew, strPNprev As String
    Public strSN, strSNnew, strSNprev As String

    '### =========== Tables ===============================================================
    ''' <summary>
    ''' Index 1..5 of nupdnBD; the first two characters are the drive's BD code.
    ''' </summary>
    Public strBDarray() As String = {"", "4800", "9600", "19200", "38400", "115200"}
    ''' <summary>
    ''' Index = EM; the first character is the EM value.
    ''' </summary>
    Public strEMarray() As String = {"0 Full Duplex", "1 Half Duplex", "2 List/Print Only", "3 Queue Immediate Command Echo", "4"}
    Public strMUarray() As String = {"0 Off", "1 Make Up Freq. (MF)", "2 Max. System Speed"}
    ''' <summary>
    ''' Control bounds in full motor steps, by CB value.
    ''' </summary>
    Public strCBarray() As String = {"1.1", "1.2", "1.3", "1.4", "1.5", "1.6", "1.7"}
    ''' <summary>
    ''' The resolution for each nupdnMSEL index, the inverse of MSELlookUPtbl.
    ''' </summary>
    Public iMSELarray() As Integer = {0, 2, 4, 8, 16, 32, 64, 128, 256, 5, 10, 25, 50, 125, 250, 1, 180, 100, 127, 200, 108}
    ''' <summary>
    ''' The encoder line count for each nupdnEL index, the inverse of EncLookUPtble.
    ''' </summary>
    Public iELarray() As Integer = {100, 200, 250, 256, 400, 500, 512, 1000, 1024}
    ''' <summary>
    ''' Text for each drive error code 0..255.
    ''' </summary>
    Public strErrCodearray(255) As String

    Sub New()
        For i As Integer = 0 To 255
            strErrCodearray(i) = "Error code " & i
        Next
        strErrCodearray(0) = "No error"
        strErrCodearray(72) = "72 = motion in progress"
        strErrCodearray(79) = "79 = bus voltage fault"
    End Sub

    ''' <summary>
    ''' Waits iTik milliseconds on frmMain's tDelay while pumping messages. The flag is cleared only on
    ''' entry, so a call nested in the wait (a click or tick handler) ends the outer wait too instead of
    ''' leaving it without a timer.
    ''' </summary>
    Public Sub msDelay(ByRef iTik As Integer)
        iTimed_Out = 0
        If iTik <= 0 Then iTik = 1
        frmMain.tDelay.Interval = iTik
        frmMain.tDelay.Enabled = True
        Do
            Application.DoEvents()
        Loop While iTimed_Out = 0 And frmMain.Visible
        frmMain.tDelay.Enabled = False
    End Sub

    ''' <summary>
    ''' The checksum byte: added to the sum of the message's bytes it clears the low seven bits;
    ''' iHighBit is set in it.
    ''' </summary>
    Public Function CaclCHK_SUM(ByVal strMsg As String, ByVal iHighBit As Integer) As Short
        Dim iSum As Integer = 0
        For Each c As Char In strMsg
            iSum += Asc(c)
        Next
        Return (-iSum And &H7F) Or iHighBit
    End Function

    ''' <summary>
    ''' The lowest MAXPOWER bits of lValue as binary digits, most significant first.
    ''' </summary>
    Public Function Dec2Bin(ByVal lValue As Long) As String
        Dim strBin As String = ""
        For i As Integer = MAXPOWER - 1 To 0 Step -1
            strBin &= If((lValue >> i) And 1, "1", "0")
        Next
        Return strBin
    End Function

End Module
