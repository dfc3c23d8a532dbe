<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents tbcmdInfo As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbcmdHelp As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuUpgrade As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ofdOpenUpgrade As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ToolTipsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuToolOff As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuToolOn As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuToolBalloonType As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents cmdSet As System.Windows.Forms.Button
    Friend WithEvents cmdRecall As System.Windows.Forms.Button
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents txtIT2 As System.Windows.Forms.TextBox
    Friend WithEvents chkPScan As System.Windows.Forms.CheckBox
    Friend WithEvents lblSVdisabled As System.Windows.Forms.Label
    Friend WithEvents cmdAppDefs As System.Windows.Forms.Button

    '### =========== Form variables ======================================================

    Private imgPortOpen As Image

    Private imgPortClosed As Image


    Private imgRedLED As Image

    Private imgGreenLED As Image

    Private imgBlankLED As Image


    Private strAppName As String

    ''' <summary>
    ''' A Single holds about seven significant digits. Near 86,400 the gap between adjacent values
    ''' is about 0.0078, so fine differences between large start and end values are rounded away.
    ''' </summary>
    Private sngEndElap As Single

    Private sngStartElap As Single

    Private sngTestElap As Single


    Private Garbage As String   'used to flush buffer

    Private strCkSumVal As String   'used for check sum verification

    Private blnACK As Boolean   'used to detect when <command>o response given

    Private blnParty As Boolean   'used to know when to honor power button as a manual presense ping override function

    Private blnAskPWRcycle As Boolean 'used to avoid multi click open message after close message in single error condition

    Private clrVerifyCOL As Color = Color.Blue 'used to manage verified background colors of text boxes


    Private blnRecallOnSet As Boolean '### used to trigger auto recall after user sets FE, EA, FM, FD, EV, OA, CF, FX, etc.
    '                                       this is included to support conversion from manual switch settings workflow to configuration setup workflow.
    '                                       setcurrent, recall, and individual actuator comand functions are supported to allow custom command execution.


    Private strDefaultAStooltip As String '### the default AutoSeek Max Velocity tooltip, which contains instructions for disabling AutoSeek


    ''' <summary>
    ''' This field is not declared WithEvents, so Handles clauses cannot bind to its events. Any
    ''' handler for it has to be attached with AddHandler.
    ''' </summary>
    Private tooltip1 As System.Windows.Forms.ToolTip



End Class
