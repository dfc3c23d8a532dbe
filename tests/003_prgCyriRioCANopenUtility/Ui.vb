Imports System.Windows.Forms
Imports prgCyriRioCANopenUtility

''' <summary>
''' Starts the program as it starts itself (Module1.Main runs the LIGHT panel) on the UI thread of
''' tests/Common/UiThread.vb, with CANupgrader.ini's folder under a fresh XDG_CONFIG_HOME. Message
''' boxes are closed as they appear and their texts kept in Msgs. The adapter is the stand-in of
''' stubs/003-pcan, loaded through the exe's dllmap.
''' </summary>
Friend Module Ui
    Public Light As frmCyriRioCANopenIntLIGHT
    Public Main As Form1
    Public ReadOnly ConfigHome As String = IO.Path.Combine(IO.Path.GetTempPath(), "can003-" & Guid.NewGuid().ToString("N"))

    Public Sub Start()
        If uiThread IsNot Nothing Then Return
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", ConfigHome)
        StartUi(Function()
                    Light = Global.prgCyriRioCANopenUtility.My.MyProject.Forms.frmCyriRioCANopenIntLIGHT
                    Main = Global.prgCyriRioCANopenUtility.My.MyProject.Forms.Form1
                    Return Light
                End Function, AddressOf Module1.Main)
    End Sub

    Private Sub Answer(frm As Form)
        If KeepMessageBox(frm, False) Then frm.Close()
    End Sub

    ''' <summary>Starts a step on the UI thread without waiting (the background loop runs in it).</summary>
    Public Sub Post(act As Action)
        Light.BeginInvoke(act)
    End Sub

    ''' <summary>Types a key into a box, as the user's keyboard does.</summary>
    Public Sub Press(box As Control, key As Char)
        GetType(Control).GetMethod("OnKeyPress", NP).Invoke(box, {New KeyPressEventArgs(key)})
    End Sub

    ''' <summary>Ends monitoring, closes the adapter as CAN_Close does and hides Form1.</summary>
    Public Sub Reset()
        Run(Sub() Main.CheckMonitorSdo.Checked = False)
        WaitFor(Function() Not glbBackgroundOn)
        Run(Sub()
                Main.CANclose()
                Main.Hide()
            End Sub)
        TakeMsgs()
    End Sub
End Module
