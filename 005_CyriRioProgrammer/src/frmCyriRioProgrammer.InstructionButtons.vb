' Handles shutdown and startup of the main programmer window and the buttons that insert program
' instructions. On close it counts changed documents in Doc_Win, offers to save them, stops the
' three timers, records the window position and calls WriteSetupInfo. On load it shows or hides
' factory-only buttons by bFactory, calls Load_Settings, fixes the maximum size and may show a
' one-time power-up warning. Every instruction button except Return opens a modal dialog owned by
' this form and then calls ReturnFocusToEditor. Return calls MakeLoad_Cmd directly instead.
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Convert
Imports System.Math

Partial Public Class frmCyriRioProgrammer
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Choosing Cancel sets e.Cancel and leaves before any timer is stopped or setup is written, so
    ''' the form keeps running unchanged. Choosing No closes without saving.
    ''' </summary>
    Private Sub frmCyriRioProgrammer_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Dim Ctr As Integer = 0
        Dim iAns As MsgBoxResult

        Dim X As Integer
        ' Doc_Win is indexed from 1 to iDoc_Ct inclusive. If iDoc_Ct is 0, the loop does not run
        ' and no prompt appears. With three documents of which two changed, Ctr ends at 2 and a
        ' single prompt is shown.
        For X = 1 To iDoc_Ct
            If Doc_Win(X).Changed Then
                Ctr += 1
            End If
        Next X
        If Ctr > 0 Then
            iAns = MDMsgBox("There are unsaved changes to Programs." & vbNewLine & _
                          "Do you want to save them now?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNoCancel, "Programs Modified")
            If iAns = MsgBoxResult.Cancel Then
                e.Cancel = True
                Exit Sub
            ElseIf iAns = MsgBoxResult.Yes Then
                ' Every document is passed to QuerySaveEdit, not only the changed ones. iActiveDoc
                ' is pointed at each one in turn, so after the loop it is left at iDoc_Ct.
                For X = 1 To iDoc_Ct
                    iActiveDoc = X
                    QuerySaveEdit(X, Doc_Win(X).Name)
                Next
            End If
            e.Cancel = False
        End If
        ' The timers are stopped and their flags set before DoEvents processes pending messages.
        ' Once stopped, the timers cannot start a new tick during shutdown.
        MSecTmr.Stop()                  'turn off timer
        bMSecDone = True
        MotionTmr.Stop()
        bMoving = False
        RunPgmTmr.Stop()

        Application.DoEvents()

        ' The position is read into lCyriRioPgmmr_Left and lCyriRioPgmmr_Top before WriteSetupInfo
        ' runs and before Dispose releases the form.
        lCyriRioPgmmr_Left = Me.Left
        lCyriRioPgmmr_Top = Me.Top
        WriteSetupInfo()                          'save stuff
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' During setup the form is nearly transparent, and bLoaded stays False until settings are
    ''' loaded and the size is fixed.
    ''' </summary>
    Private Sub frmCyriRioProgrammer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim ex As Exception
        Try
            Me.UseWaitCursor = True
            Me.Opacity = 0.01
            bLoaded = False
            ' btnReadInfo, btnHMT and btnHybridTrip are shown only when bFactory is set.
            If bFactory Then
                btnReadInfo.Visible = True
                btnHMT.Visible = True
                btnHybridTrip.Visible = True
            Else
                btnReadInfo.Visible = False
                btnHMT.Visible = False
                btnHybridTrip.Visible = False
            End If
            Load_Settings()
            ' The size is captured after Load_Settings, so the window can later be shrunk but not
            ' grown beyond its loaded size.
            Me.MaximumSize = New Size(Me.Width, Me.Height)
            Me.VScroll = False
            Me.HScroll = False
            Me.Opacity = 1.0
            bLoaded = True
            ' bShow_SU_Warning is cleared before the message is shown, so the warning appears once
            ' each time the flag is set. bSU_Warning then records that it was shown.
            If bShow_SU_Warning Then
                bShow_SU_Warning = False
                MDMsgBox("WARNING! Be aware that Programs" + vbNewLine + _
                         "labeled " + Chr(34) + "Su" + Chr(34) + " will execute on Power Up.", MsgBoxStyle.Critical, "WARNING!")
                bSU_Warning = True
            End If
            Me.UseWaitCursor = False
        Catch ex
            ' Any exception during load is reported with its full text, and the remaining load
            ' steps are skipped.
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Restores the active document's editor after a dialog closes. iActiveDoc must index a valid
    ''' entry of CTLe.
    ''' </summary>
    Private Sub ReturnFocusToEditor()
        ' A dialog that disposes itself leaves its owner disabled under Mono.
        Me.Enabled = True
        ' ScrollToCaret brings the insertion point into view before focus is given, so the user
        ' sees where the instruction went.
        With CTLe(iActiveDoc).rtbEditor
            .ScrollToCaret()
            .Focus()
        End With
    End Sub

    ''' <summary>
    ''' Gives keyboard focus to the communication control of the terminal selected by iActiveCom.
    ''' That index must be valid in CTLt.
    ''' </summary>
    Private Sub ReturnFocusToTerminal()
        With CTLt(iActiveCom).vellenoComm
            .Focus()
        End With
    End Sub

    Private Sub btnMotionVariables_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMotionVariables.Click
        ' ShowDialog(Me) blocks until the dialog closes, so the focus restore runs only
        ' afterwards. The same order is used by every dialog button below.
        frmGlobalMotionVars.ShowDialog(Me)
        ReturnFocusToEditor()
    End Sub

    Private Sub btnGlobal_IO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGlobal_IO.Click
        frmGlobalIOSettings.ShowDialog(Me)
        ReturnFocusToEditor()
    End Sub

    Private Sub btnUserVariables_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUserVariables.Click
        frmGlobalUserVars.ShowDialog(Me)
        ReturnFocusToEditor()
    End Sub

    Private Sub btnMovToPos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMovToPos.Click
        frmMoveTo.ShowDialog(Me)
        ReturnFocusToEditor()
    End Sub

    Private Sub btnSlew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSlew.Click
        frmSlewAt.ShowDialog(Me)
        ReturnFocusToEditor()
    End Sub

    Private Sub btnSetPosition_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetPosition.Click
        frmSetPosition.ShowDialog(Me)
        ReturnFocusToEditor()
    End Sub

    Private Sub btnHoming_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHoming.Click
        frmHoming.ShowDialog(Me)
        ReturnFocusToEditor()
    End Sub

    Private Sub btnConfigInputs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConfigInputs.Click
        frmConfigInput.ShowDialog(Me)
        ReturnFocusToEditor()
    End Sub

    Private Sub btnConfigOputputs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConfigOputputs.Click
        frmConfigOutput.ShowDialog(Me)
        ReturnFocusToEditor()
    End Sub

    Private Sub btnConfigAnalog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConfigAnalog.Click
        frmConfigAnalog.ShowDialog(Me)
        ReturnFocusToEditor()
    End Sub

    Private Sub btnBranchTo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBranchTo.Click
        frmBranchTo.ShowDialog(Me)
        ReturnFocusToEditor()
    End Sub

    Private Sub btnBranchIf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBranchIf.Click
        frmBranchToIf.ShowDialog(Me)
        ReturnFocusToEditor()
    End Sub

    Private Sub btnCallSub_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCallSub.Click
        frmCallSub.ShowDialog(Me)
        ReturnFocusToEditor()
    End Sub

    Private Sub btnCallIf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCallIf.Click
        frmCallSubIf.ShowDialog(Me)
        ReturnFocusToEditor()
    End Sub

    Private Sub btnReturn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReturn.Click
        ' Return needs no parameters, so the "Rt" command is built directly without opening a
        ' dialog.
        MakeLoad_Cmd("Rt", "", True, False)
        ReturnFocusToEditor()
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        frmPrint.ShowDialog(Me)
        ReturnFocusToEditor()
    End Sub

    Private Sub btnHold_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHold.Click
        frmHold.ShowDialog(Me)
        ReturnFocusToEditor()
    End Sub

    Private Sub btnSetVar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetVar.Click
        frmSetVar.ShowDialog(Me)
        ReturnFocusToEditor()
    End Sub

    Private Sub btnInputTrip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInputTrip.Click
        frmInpTrip.ShowDialog(Me)
        ReturnFocusToEditor()
    End Sub

    Private Sub btnPosTrip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPosTrip.Click
        frmPosTrip.ShowDialog(Me)
        ReturnFocusToEditor()
    End Sub

    Private Sub btnTripOnTime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTripOnTime.Click
        frmTimeTrip.ShowDialog(Me)
        ReturnFocusToEditor()
    End Sub

    Private Sub btnTripOnCapture_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTripOnCapture.Click
        frmCaptureTrip.ShowDialog(Me)
        ReturnFocusToEditor()
    End Sub

    Private Sub btnHybridTrip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHybridTrip.Click
        ' This button is visible only in factory mode, as set in the Load handler.
        frmTripOnASStat.ShowDialog(Me)
        ReturnFocusToEditor()
    End Sub

    Private Sub btnDeclareVar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeclareVar.Click
        frmLocalUserVar.ShowDialog(Me)
        ReturnFocusToEditor()
    End Sub

    Private Sub btnSetOutputs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetOutputs.Click
        frmSetOutputs.ShowDialog(Me)
        ReturnFocusToEditor()
    End Sub

    Private Sub btnEncoder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEncoder.Click
        frmEncoder.ShowDialog(Me)
        ReturnFocusToEditor()
    End Sub

    Private Sub btnHMT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHMT.Click
        ' Like btnHybridTrip, this button is shown only when bFactory is set.
        frmHMT.ShowDialog(Me)
        ReturnFocusToEditor()
    End Sub

    Private Sub btnTripEnables_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTripEnables.Click
        frmTripEnables.ShowDialog(Me)
        ReturnFocusToEditor()
    End Sub

    Private Sub btnInpVar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInpVar.Click
        frmInp2Var.ShowDialog(Me)
        ReturnFocusToEditor()
    End Sub

    Private Sub btnAttenOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAttenOut.Click
        frmAttenOut.ShowDialog(Me)
        ReturnFocusToEditor()
    End Sub

    Private Sub btnTripOnMainPwrLoss_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTripOnMainPwrLoss.Click
        ' As with the other dialog buttons, the modal dialog owned by this form must close before
        ' focus goes back to the editor.
        frmTripMainPwrLoss.ShowDialog(Me)
        ReturnFocusToEditor()
    End Sub

End Class
