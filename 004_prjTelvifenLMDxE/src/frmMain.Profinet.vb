' Handlers for the Profinet I/O mapping screen and a Modbus TCP upgrade button. Output labels sit
' in tabIOouts and input labels in tabIOins; each is found either by a Text containing "Register N
' " or by a Tag of "l" plus the register number. Choosing a register refills the mnemonic list,
' and adding writes the chosen mnemonic into the matching label. Restoring defaults also rewrites
' those labels. Every label change turns the label blue and enables cmdPNIOset.
Imports System.Net.Sockets
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Modbus TCP support"
#Region "Profinet Support"
    ''' <summary>
    ''' Sends a fixed three-byte request through send_socket with a second argument of 1; any
    ''' failure is only shown in a message box.
    ''' </summary>
    Private Sub cmdPNIOget_Click(sender As Object, e As EventArgs) Handles cmdPNIOget.Click
        Dim toSend(2) As Byte
        Try
            toSend(0) = 131
            toSend(1) = 59
            toSend(2) = &H2F
            send_socket(toSend, 1)
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Acts only while the Profinet tab is selected. Outputs index 0 maps to register 1 and inputs
    ''' index 0 maps to register 39. The trailing space in the search text stops "Register 1 " from
    ''' matching "Register 10".
    ''' </summary>
    Private Sub cboPNoutReg2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPNoutReg2.SelectedIndexChanged, cboPNoutReg.SelectedIndexChanged
        Dim cont As Control
        ' cboPNoutReg picks among the outputs (tabIOouts, registers from 1), cboPNoutReg2 among
        ' the inputs (tabIOins, registers from 39).
        Dim blnOuts As Boolean = sender Is cboPNoutReg
        Try
            If Not (tabMain.SelectedIndex = TABPNIO_IDX) Then Exit Sub
            Dim cboMnem As ComboBox = If(blnOuts, cboPNmnem, cboPNmnem2)
            Dim cmdAdd As Button = If(blnOuts, cmdAddMnem, cmdAddMnem2)
            ' Clears the mnemonic list and disables the add button before the matching label's
            ' builder runs, so entries from the previously chosen register do not remain.
            cboMnem.Items.Clear()
            cmdAdd.Enabled = False
            For Each cont In If(blnOuts, tabIOouts, tabIOins).Controls
                If TypeOf cont Is Label Then
                    If InStr(cont.Text, "Register " & If(blnOuts, cboPNoutReg.SelectedIndex + 1, cboPNoutReg2.SelectedIndex + 39).ToString & " ") > 0 Then
                        If blnOuts Then BuildPNIOmnemLst(cont) Else BuildPNIOmnemLst2(cont)
                    End If
                End If
            Next cont
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub
    Private Sub cmdAddMnem2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAddMnem2.Click, cmdAddMnem.Click
        Dim cont As Control
        ' cmdAddMnem adds to the outputs, cmdAddMnem2 to the inputs, as in the selection handler.
        Dim blnOuts As Boolean = sender Is cmdAddMnem
        Try
            For Each cont In If(blnOuts, tabIOouts, tabIOins).Controls
                If TypeOf cont Is Label Then
                    ' Matches on Tag rather than Text because Text is overwritten with the
                    ' mnemonic. For example, outputs index 2 looks for Tag "l3".
                    If cont.Tag = "l" & If(blnOuts, cboPNoutReg.SelectedIndex + 1, cboPNoutReg2.SelectedIndex + 39).ToString Then
                        cont.Text = If(blnOuts, cboPNmnem, cboPNmnem2).Text
                        cont.ForeColor = Color.Blue
                        cmdPNIOset.Enabled = True
                    End If
                End If
            Next cont
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub
    Private Sub cmdPNIOdef_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPNIOdef.Click
        Dim cont As Control
        Try
            ' Place outputs in the default position
            For Each cont In tabIOouts.Controls
                If TypeOf cont Is Label Then
                    ' Output tags l27, l29, l30, l31 and l34 to l37 keep their current text.
                    ' Labels whose Tag does not start with "l" are ignored.
                    If InStr(Strings.Left(cont.Tag, 1), "l") > 0 And cont.Tag <> "l27" And cont.Tag <> "l29" And cont.Tag <> "l30" And
                        cont.Tag <> "l31" And cont.Tag <> "l34" And cont.Tag <> "l35" And cont.Tag <> "l36" And cont.Tag <> "l37" Then
                        ' Drops the leading "l" and uses the rest as the key into strIOdataDef, so
                        ' "l12" reads entry "12".
                        cont.Text = strIOdataDef(Strings.Right(cont.Tag, Len(cont.Tag) - 1))
                        cont.ForeColor = Color.Blue
                    End If
                End If
            Next cont
            ' Place inputs in the default position
            For Each cont In tabIOins.Controls
                If TypeOf cont Is Label Then
                    ' Unlike the outputs, every input label tagged "l" is reset.
                    If InStr(Strings.Left(cont.Tag, 1), "l") > 0 Then
                        cont.Text = strIOdataDef(Strings.Right(cont.Tag, Len(cont.Tag) - 1))
                        cont.ForeColor = Color.Blue
                    End If
                End If
            Next cont
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
        ' Sits outside the Try, so the set button is enabled even if resetting the labels threw
        ' partway through.
        cmdPNIOset.Enabled = True
    End Sub
#End Region

#Region " Upgrade Modbus TCP"
    Private Sub cmdRxUpgrade_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRxUpgrade.Click
        Dim strGuardM1 As String = ""
        Dim strGuardM2 As String = "2956102"
        Dim strGuard As String
        Try
            ' Opens the dialog in the folder of the last chosen file. If the user cancels, the
            ' stored paths keep their old values.
            If Not String.IsNullOrEmpty(strUpgd_File) Then ofdOpenUpgrade.InitialDirectory = System.IO.Path.GetDirectoryName(strUpgd_File)
            ofdOpenUpgrade.FileName = "*.SEM"
            ofdOpenUpgrade.Filter = "SEM Files(*.SEM)|*.SEM|mot Files(*.mot)|*.mot"
            If ofdOpenUpgrade.ShowDialog() = DialogResult.OK Then
                strUpgd_File = ofdOpenUpgrade.FileName
                strUpgFileDir = ofdOpenUpgrade.FileName
                strUpgrd_SafeFile = ofdOpenUpgrade.SafeFileName
            Else
                Exit Sub
            End If
            strGuard = Strings.Left(strUpgrd_SafeFile, 5)
            MsgBox("Not finished")
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Any edit to an MBAP or PDU box recomputes through ConvertManualData.
    ''' </summary>
    Private Sub txtManualData_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPDU_07.TextChanged, txtPDU_06.TextChanged, txtPDU_05.TextChanged, txtPDU_04.TextChanged, txtPDU_03.TextChanged, txtPDU_02.TextChanged, txtPDU_01.TextChanged, txtPDU_00.TextChanged, txtMBAP3.TextChanged, txtMBAP2.TextChanged, txtMBAP1.TextChanged, txtMBAP0.TextChanged, txtPDU_09.TextChanged, txtPDU_08.TextChanged
        ConvertManualData()
    End Sub
#End Region

End Class
