' Declares the controls and private state of a Windows Forms window: a menu bar, a toolbar, a
' status strip, open, save and print dialogs, four context menus, and the buttons, check boxes and
' text boxes grouped on two panels. Every control field is declared WithEvents, so any method of
' this class that names one in a Handles clause is wired to that control's events automatically.
' Assigning a new object to such a field moves that wiring to the new object. The private fields
' have no initializers, so each starts at its type's default (False, 0 or Nothing) until code
' assigns it.
Imports System.ComponentModel
Imports System.Threading

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmCyriRioProgrammer
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The control fields are Friend, so any code in the same assembly can reach them directly, not
    ''' only this form.
    ''' </summary>
    Friend WithEvents ToolStripContainer1 As System.Windows.Forms.ToolStripContainer
    Friend WithEvents ssCyriRioProgrammer As System.Windows.Forms.StatusStrip
    Friend WithEvents sblMessages As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents sblLine_Column As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents mnuCyriRioPgmmr As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNewEditTab As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSaveAs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuLoadPrefs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuView As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTransfer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUpgrade As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents copy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents paste As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents prefs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents saveprefs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents saveprefsas As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFindComm As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUpload As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDownload As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuCapture As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAbout As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' On either dialog, ShowDialog returns a DialogResult, and FileName holds the user's choice
    ''' only when that result is OK, so a cancelled dialog must not be treated as a chosen path.
    ''' </summary>
    Friend WithEvents ofdEditor As System.Windows.Forms.OpenFileDialog
    Friend WithEvents sfdEditor As System.Windows.Forms.SaveFileDialog
    Friend WithEvents tssPrevFiles As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsCyriRioPgmmr As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbtnNew As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnOpen As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnCut As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnCopy As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnPaste As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbtnPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnProperties As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnClearTerminal As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton10 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton11 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton13 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton14 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton15 As System.Windows.Forms.ToolStripButton
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    ''' <summary>
    ''' PrintDocument raises PrintPage once per page and raises it again while the handler sets
    ''' HasMorePages to True, so anything a handler must carry from one page to the next has to live
    ''' in fields rather than locals.
    ''' </summary>
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnStartPgmming As System.Windows.Forms.Button
    Friend WithEvents btnReadInfo As System.Windows.Forms.Button
    Friend WithEvents gbProgram As System.Windows.Forms.GroupBox
    Friend WithEvents ckbIO9 As System.Windows.Forms.CheckBox
    Friend WithEvents ckbIO11 As System.Windows.Forms.CheckBox
    Friend WithEvents delwatch As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents txtPosition As System.Windows.Forms.TextBox
    Friend WithEvents txtVelocity As System.Windows.Forms.TextBox
    Friend WithEvents lblPosition As System.Windows.Forms.Label
    Friend WithEvents lblVelocity As System.Windows.Forms.Label
    Friend WithEvents ToolStripSeparator17 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnHMT As System.Windows.Forms.Button
    Friend WithEvents btnEncoder As System.Windows.Forms.Button
    Friend WithEvents tsbtnStackViewer As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' A ContextMenuStrip appears only when it is assigned to a control's ContextMenuStrip property
    ''' or shown explicitly, so declaring these four menus alone attaches none of them to a control.
    ''' </summary>
    Friend WithEvents mnuBlank As ContextMenuStrip
    Friend WithEvents mnuPosition As ContextMenuStrip
    Friend WithEvents tsmnuPosCopy As ToolStripMenuItem
    Friend WithEvents tsmnuPosPaste As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator18 As ToolStripSeparator
    Friend WithEvents tsmnuPosSetZero As ToolStripMenuItem
    Friend WithEvents mnuGeneral As ContextMenuStrip
    Friend WithEvents mnuGen_Cut As ToolStripMenuItem
    Friend WithEvents mnuGen_Copy As ToolStripMenuItem
    Friend WithEvents mnuGen_Paste As ToolStripMenuItem
    Friend WithEvents mnuGen_Delete As ToolStripMenuItem
    ''' <summary>
    ''' Being WithEvents, these buttons' Click events reach a method only through a Handles clause
    ''' or AddHandler, and a field set to Nothing stops delivering them.
    ''' </summary>
    Friend WithEvents btnTripEnables As Button
    Friend WithEvents btnInpVar As Button
    Friend WithEvents btnAttenOut As Button
    Friend WithEvents mnuVelocity As ContextMenuStrip
    Friend WithEvents tsmnuVelCopy As ToolStripMenuItem
    Friend WithEvents tsmnuVelPaste As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator19 As ToolStripSeparator
    Friend WithEvents tsmnuVelSetZero As ToolStripMenuItem
    Friend WithEvents mnuErrorLists As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator20 As ToolStripSeparator
    Friend WithEvents btnTripOnMainPwrLoss As Button
    Friend WithEvents mnuNewTerminalTab As ToolStripMenuItem
    Friend WithEvents ckbIO12 As CheckBox

#Region "Variables Declaration"


    'to know if in fault condition or not
    Private bFault As Boolean

    'Flag telling whether in insert mode or not
    Private bInsMode As Boolean

    'Keeps track of the current status line
    Private iLine As Integer
    ''' <summary>
    ''' Like iLine, this starts at 0, so both read 0 until code first assigns them.
    ''' </summary>
    Private iCol As Integer

    'Keeps track of the number of file names on the menu list
    Private iMnuFileCt As Integer

    ''' <summary>
    ''' A StreamReader keeps its file open until Close or Dispose is called. A reader left in this
    ''' field stays open across calls, and assigning a new reader over it does not close the old
    ''' one.
    ''' </summary>
    Private STP As System.IO.StreamReader
    Private PF As System.Drawing.Font


    ''' <summary>
    ''' Both counters start at 0 and, being fields, keep their values from one event call to the
    ''' next, so code that reuses them for a new run must reset them first.
    ''' </summary>
    Private iPgCt As Integer
    Private iFirstCharOnPage As Integer

    ''' <summary>
    ''' These flags start False and stay set across event calls until code clears them. A flag that
    ''' is set but never cleared keeps its effect for the life of the form.
    ''' </summary>
    Private bMSecDone As Boolean

    Private bMoving As Boolean

    ''' <summary>
    ''' This string is Nothing until assigned. Len treats Nothing as zero length, but calling an
    ''' instance method such as Trim on it throws, so code reading it first must allow for Nothing.
    ''' </summary>
    Private strProgramLine As String
    Private bCmdPause As Boolean

    Private bDirChg As Boolean
    Private bLoadingPgmLbl As Boolean

#End Region


End Class
