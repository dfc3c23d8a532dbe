''' <summary>
''' The user's panel: it drives the hidden Form1 and shows what the background reads for form 0.
''' </summary>
Friend Class frmCyriRioCANopenIntLIGHT

    ''' <summary>
    ''' Reads the application software version (100Ah) of the node.
    ''' </summary>
    Public Sub ReadAppVer()
        Label_AppVersion.Text = Read_Index_Vstring(&H100A, 0, True)
    End Sub

    Private Sub Button_CanInit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_CanInit.Click
        Form1.CAN_InitKey_Click(sender, e)
        ' An open channel is monitored; CAN_Close switches monitoring off again.
        Form1.CheckMonitorSdo.Checked = True
    End Sub

    Private Sub Button_CanClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_CanClose.Click
        Form1.CAN_CloseKey_Click(sender, e)
    End Sub

    Private Sub Button_VersionInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_VersionInfo.Click
        Form1.CAN_VersionInfoKey_Click(sender, e)
    End Sub

    Private Sub Button_SetNodeId_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_SetNodeId.Click
        glbSetNodeIdAndBaud = True
    End Sub

    Private Sub Button_Setpoint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Setpoint.Click
        If InStr(ComboBox_Profile.Text, "Position") > 1 Then
            glbEngageTgtPosition = True
        Else
            glbEngageTgtVelocity = True
        End If
    End Sub

    Private Sub Button_HaltVsMotion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_HaltVsMotion.Click
        ' As with Form1's cmdHalt, the new caption decides which way bit 8 of 6040h is written.
        If Button_HaltVsMotion.Text = "Motion" Then
            Button_HaltVsMotion.Text = "Halt"
        Else
            Button_HaltVsMotion.Text = "Motion"
        End If
        Button_HaltVsMotion.Tag = "W"
    End Sub

    Private Sub Button_Form1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Form1.Click
        Form1.Show()
    End Sub

    ''' <summary>
    ''' While Form1 is hidden the background makes one pass a call, so this timer repeats it.
    ''' </summary>
    Private Sub tBackground_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tBackground.Tick
        If Form1.CheckMonitorSdo.Checked And Not glbBackgroundOn Then Background_Form00_All()
    End Sub

    Private Sub frmCyriRioCANopenIntLIGHT_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Ends a background loop that runs while Form1 is shown, so the program can end.
        Form1.CheckMonitorSdo.Checked = False
    End Sub

End Class
