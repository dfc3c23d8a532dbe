''' <summary>
''' The trip dialogs (frmPosTrip, frmTimeTrip, frmCaptureTrip, frmTripOnASStat, frmTripMainPwrLoss):
''' like frmInpTrip's "Ti = input, LABEL", each inserts "Tx = value, LABEL", or "Tx = LABEL" where the
''' trip takes no value, which branches to the destination label when the trip fires.
''' </summary>
Public Class frmTrip
    Inherits frmInstruction
    Private ReadOnly strCmd As String
    Friend ReadOnly txtValue As TextBox
    Friend ReadOnly cboDestinationLbl As ComboBox

    Protected Sub New(ByVal strTitle As String, ByVal strTripCmd As String, ByVal strValueCaption As String)
        Text = strTitle
        strCmd = strTripCmd
        If strValueCaption <> "" Then txtValue = AddField(strValueCaption, New TextBox With {.Width = 100})
        cboDestinationLbl = AddDestination()
    End Sub

    Protected Overrides Function Instructions() As String()
        Dim strDest As String = strDestination(cboDestinationLbl)
        If strDest = "" OrElse (txtValue IsNot Nothing AndAlso Not IsNumeric(txtValue.Text)) Then Return Nothing
        Return {strCmd & " = " & If(txtValue Is Nothing, "", CLng(txtValue.Text).ToString & ", ") & strDest}
    End Function
End Class
