''' <summary>
''' Shows a list of error codes and descriptions in a window placed to the right of the main
''' programmer form. On load, it reads the device number from the selected tab, which is either a
''' document or an ANSI window, and selects the matching entry in the device combo box. That
''' selection raises the combo's change handler. For entries 1 to 3, the handler fills the list from
''' the shared IECs array through FillList, while entry 0 leaves the list empty.
''' </summary>
Public Class frmErrorLists
    Friend ECs() As ErrCode

    Private Sub frmErrorLists_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Dim iTemp As Integer = 0

        With frmCyriRioProgrammer

            Me.Left = .Left + .Width + 10
            ' The top is offset by half this form's height, so a form 300 pixels high sits 150
            ' pixels below the main form's top.
            Me.Top = .Top + Me.Height / 2

            lvErrorList.Columns(0).Width = 38

            If TabType(.iSelectedTab).Type = TabID.eDocument Then
                iTemp = .iSelectedTab
                iTemp = Doc_Win(TabType(.iSelectedTab).TypePtr).Device
            Else
                iTemp = ANSI_Win(TabType(.iSelectedTab).TypePtr).Device
            End If

            ' Device numbers outside 1 to 3 fall back to entry 0, which fills nothing.
            Select Case iTemp
                Case 1
                    cboDevices.SelectedIndex = 1
                Case 2
                    cboDevices.SelectedIndex = 2
                Case 3
                    cboDevices.SelectedIndex = 3
                Case Else
                    cboDevices.SelectedIndex = 0
            End Select

        End With
    End Sub

    Private Sub frmErrorLists_Resize(sender As Object, e As System.EventArgs) Handles Me.Resize
        ' Keeps the Done button 10 pixels from the bottom-right corner; this must run first
        ' because the list's height is taken from the button's new position.
        btnDone.Top = Me.ClientSize.Height - (btnDone.Height + 10)
        btnDone.Left = Me.ClientSize.Width - (btnDone.Width + 10)

        lvErrorList.Width = Me.ClientSize.Width - 20
        lvErrorList.Height = btnDone.Top - 20
    End Sub

    Private Sub FillList(ByVal iType As Integer)
        Dim i As Integer

        ECs = IECs

        With lvErrorList
            .Items.Clear()

            ' The loop starts at 1, so element 0 of the array is never listed.
            For i = 1 To ECs.Length - 1
                Dim lviT As New ListViewItem(ECs(i).Code.ToString)
                lviT.SubItems.Add(ECs(i).Description)
                .Items.Add(lviT)
            Next

            ' Runs after the loop so that column 1 fits the longest description added.
            .AutoResizeColumn(1, ColumnHeaderAutoResizeStyle.ColumnContent)
        End With
    End Sub

    Private Sub btnDone_Click(sender As System.Object, e As System.EventArgs) Handles btnDone.Click
        Me.Dispose()
    End Sub

    Private Sub cboDevices_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboDevices.SelectedIndexChanged
        Dim iTemp As Integer = 0
        If cboDevices.SelectedIndex > 0 Then
            Select Case cboDevices.SelectedIndex
                Case 1
                    iTemp = 1
                Case 2
                    iTemp = 2
                Case 3
                    iTemp = 3
            End Select

            If iTemp > 0 Then
                FillList(iTemp)
            End If

        End If
    End Sub
End Class
