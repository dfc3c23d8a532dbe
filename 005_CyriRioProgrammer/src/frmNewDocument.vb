''' <summary>
''' A dialog for naming a new document, reading and writing values shared with the rest of the
''' program. On load it shows the shared start directory and suggests a default name. Browse reuses
''' the main form's open-file dialog and stores the chosen folder back as the start directory. OK
''' publishes the name, a document type and the new-tab choice to shared variables before closing,
''' and Cancel closes without setting them.
''' </summary>
Public Class frmNewDocument
    Private Sub frmNewDocument_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblCurrentDirectory.Text = strStart_Dir
        ' The suggestion counts from the shared document count, so a count of 3 gives "Program4".
        txtFileName.Text = "Program" & Format(iDoc_Ct + 1)
        btnOK.Enabled = True
        ckbNewTab.Enabled = True
    End Sub

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        Dim fInfo As IO.FileInfo
        With frmCyriRioProgrammer
            Call SetupDialog(.ofdEditor, 2, 5)
            With .ofdEditor
                .FilterIndex = 5
                .InitialDirectory = lblCurrentDirectory.Text
                .RestoreDirectory = False
                .ShowDialog()
                If .FileName.Length > 0 Then
                    txtFileName.Text = .FileName
                    fInfo = My.Computer.FileSystem.GetFileInfo(.FileName)
                    ' The next browse, or the next time this dialog opens, starts in this folder.
                    strStart_Dir = fInfo.DirectoryName
                End If
            End With
        End With
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        strNewFileName = txtFileName.Text
        Dim iPeriod As Integer = InStrRev(strNewFileName, ".")
        ' A name without a period, such as "Program4", gives 0. If the name has a period,
        ' iNewDocTyp keeps whatever value it already had.
        If iPeriod = 0 Then
            If ANSI_Win.Count > 1 Then
                iNewDocTyp = ANSI_Win(iActiveCom).Device
            Else
                iNewDocTyp = 1
            End If
        End If
        If ckbNewTab.Checked = True Then
            bNewTab = True
        Else
            bNewTab = False
        End If
        ' The result is set before disposal so the caller can tell OK from Cancel.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Dispose()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Dispose()
    End Sub

    Private Sub txtFileName_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFileName.LostFocus
        If txtFileName.Text.Length > 0 Then
            btnOK.Enabled = True
            ckbNewTab.Enabled = True
        End If
    End Sub

    Private Sub txtFileName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFileName.TextChanged
        ' An empty name disables OK, but the new-tab checkbox stays enabled either way.
        btnOK.Enabled = (txtFileName.Text.Length > 0)
        ckbNewTab.Enabled = True
    End Sub
End Class
