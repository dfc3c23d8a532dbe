Partial Class frmCyriRioProgrammer
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCyriRioProgrammer))
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend1 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series2 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Me.ToolStripContainer1 = New System.Windows.Forms.ToolStripContainer()
        Me.ssCyriRioProgrammer = New System.Windows.Forms.StatusStrip()
        Me.sblMessages = New System.Windows.Forms.ToolStripStatusLabel()
        Me.sblLine_Column = New System.Windows.Forms.ToolStripStatusLabel()
        Me.mnuCyriRioPgmmr = New System.Windows.Forms.MenuStrip()
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuNewEditTab = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuNewTerminalTab = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSaveAs = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuLoadPrefs = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.tssPrevFiles = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.undo = New System.Windows.Forms.ToolStripMenuItem()
        Me.redo = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.cut = New System.Windows.Forms.ToolStripMenuItem()
        Me.copy = New System.Windows.Forms.ToolStripMenuItem()
        Me.paste = New System.Windows.Forms.ToolStripMenuItem()
        Me.delete = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.selall = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.find = New System.Windows.Forms.ToolStripMenuItem()
        Me.findnext = New System.Windows.Forms.ToolStripMenuItem()
        Me.replace = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.prefs = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmGeneral = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmEditor = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmTerminal = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.saveprefs = New System.Windows.Forms.ToolStripMenuItem()
        Me.saveprefsas = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuView = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuErrorLists = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator20 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFindComm = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTransfer = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUpload = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDownload = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuCapture = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPauseCapture = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuStopCapture = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUpgrade = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.ofdEditor = New System.Windows.Forms.OpenFileDialog()
        Me.sfdEditor = New System.Windows.Forms.SaveFileDialog()
        Me.tsCyriRioPgmmr = New System.Windows.Forms.ToolStrip()
        Me.tsbtnNew = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnOpen = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnSave = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbtnCut = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnCopy = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnPaste = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbtnPrint = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbtnProperties = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbtnClearTerminal = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton10 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton11 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton13 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton14 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton15 = New System.Windows.Forms.ToolStripButton()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.pnlTab = New System.Windows.Forms.Panel()
        Me.tsProgramControl = New System.Windows.Forms.ToolStrip()
        Me.tscboSelectProgram = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbtnSimulator = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnMotor = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbtnRun = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnPause = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnStop = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbtnStepInto = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbtnBP = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnAddWatch = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbtnErrorLog = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnStackViewer = New System.Windows.Forms.ToolStripButton()
        Me.tbEditor_Terminal = New System.Windows.Forms.TabControl()
        Me.btnStartPgmming = New System.Windows.Forms.Button()
        Me.gbProgramControl = New System.Windows.Forms.GroupBox()
        Me.lblPosition = New System.Windows.Forms.Label()
        Me.lblVelocity = New System.Windows.Forms.Label()
        Me.pnlPgmDisplay = New System.Windows.Forms.Panel()
        Me.txtVelocity = New System.Windows.Forms.TextBox()
        Me.mnuVelocity = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmnuVelCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmnuVelPaste = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator19 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmnuVelSetZero = New System.Windows.Forms.ToolStripMenuItem()
        Me.txtPosition = New System.Windows.Forms.TextBox()
        Me.mnuPosition = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmnuPosCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmnuPosPaste = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmnuPosSetZero = New System.Windows.Forms.ToolStripMenuItem()
        Me.cboGraphType = New System.Windows.Forms.ComboBox()
        Me.mnuBlank = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.gbxPrintConsole = New System.Windows.Forms.GroupBox()
        Me.txtPrintConsole = New System.Windows.Forms.TextBox()
        Me.mnuPrtConsole = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.pccopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.pcselall = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.pcclear = New System.Windows.Forms.ToolStripMenuItem()
        Me.gbxWatchList = New System.Windows.Forms.GroupBox()
        Me.lvWatchList = New System.Windows.Forms.ListView()
        Me.cN = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.cV = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.mnuWatchList = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.addwatch = New System.Windows.Forms.ToolStripMenuItem()
        Me.delwatch = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblPlotType = New System.Windows.Forms.Label()
        Me.pnlGraph = New System.Windows.Forms.Panel()
        Me.Chart1 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.pnlIO = New System.Windows.Forms.Panel()
        Me.ckbI6 = New System.Windows.Forms.CheckBox()
        Me.lblAnalog = New System.Windows.Forms.Label()
        Me.nudAnalogIn = New System.Windows.Forms.NumericUpDown()
        Me.ckbI1 = New System.Windows.Forms.CheckBox()
        Me.ckbI2 = New System.Windows.Forms.CheckBox()
        Me.ckbI3 = New System.Windows.Forms.CheckBox()
        Me.ckbI4 = New System.Windows.Forms.CheckBox()
        Me.ckbO2 = New System.Windows.Forms.CheckBox()
        Me.ckbO1 = New System.Windows.Forms.CheckBox()
        Me.ckbO3 = New System.Windows.Forms.CheckBox()
        Me.pnlASMD_IO = New System.Windows.Forms.Panel()
        Me.ckbIO12 = New System.Windows.Forms.CheckBox()
        Me.ckbIO6 = New System.Windows.Forms.CheckBox()
        Me.nudIO5 = New System.Windows.Forms.NumericUpDown()
        Me.ckbIO1 = New System.Windows.Forms.CheckBox()
        Me.ckbIO2 = New System.Windows.Forms.CheckBox()
        Me.ckbIO3 = New System.Windows.Forms.CheckBox()
        Me.ckbIO4 = New System.Windows.Forms.CheckBox()
        Me.ckbIO10 = New System.Windows.Forms.CheckBox()
        Me.ckbIO9 = New System.Windows.Forms.CheckBox()
        Me.ckbIO11 = New System.Windows.Forms.CheckBox()
        Me.gbProgram = New System.Windows.Forms.GroupBox()
        Me.btnTripOnMainPwrLoss = New System.Windows.Forms.Button()
        Me.btnInpVar = New System.Windows.Forms.Button()
        Me.btnTripEnables = New System.Windows.Forms.Button()
        Me.btnHMT = New System.Windows.Forms.Button()
        Me.btnReadInfo = New System.Windows.Forms.Button()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.btnEnd = New System.Windows.Forms.Button()
        Me.btnCallIf = New System.Windows.Forms.Button()
        Me.btnDeclareVar = New System.Windows.Forms.Button()
        Me.btnSetVar = New System.Windows.Forms.Button()
        Me.btnHybridTrip = New System.Windows.Forms.Button()
        Me.btnHold = New System.Windows.Forms.Button()
        Me.btnTripOnCapture = New System.Windows.Forms.Button()
        Me.btnReturn = New System.Windows.Forms.Button()
        Me.btnTripOnTime = New System.Windows.Forms.Button()
        Me.btnCallSub = New System.Windows.Forms.Button()
        Me.btnPosTrip = New System.Windows.Forms.Button()
        Me.btnBranchIf = New System.Windows.Forms.Button()
        Me.btnInputTrip = New System.Windows.Forms.Button()
        Me.btnBranchTo = New System.Windows.Forms.Button()
        Me.gbIO = New System.Windows.Forms.GroupBox()
        Me.btnAttenOut = New System.Windows.Forms.Button()
        Me.btnConfigAnalog = New System.Windows.Forms.Button()
        Me.btnConfigOputputs = New System.Windows.Forms.Button()
        Me.btnSetOutputs = New System.Windows.Forms.Button()
        Me.btnConfigInputs = New System.Windows.Forms.Button()
        Me.gbMotion = New System.Windows.Forms.GroupBox()
        Me.btnEncoder = New System.Windows.Forms.Button()
        Me.btnHoming = New System.Windows.Forms.Button()
        Me.btnSetPosition = New System.Windows.Forms.Button()
        Me.btnSlew = New System.Windows.Forms.Button()
        Me.btnMovToPos = New System.Windows.Forms.Button()
        Me.gbGlobal = New System.Windows.Forms.GroupBox()
        Me.btnUserVariables = New System.Windows.Forms.Button()
        Me.btnGlobal_IO = New System.Windows.Forms.Button()
        Me.btnMotionVariables = New System.Windows.Forms.Button()
        Me.mnuGeneral = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuGen_Cut = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGen_Copy = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGen_Paste = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGen_Delete = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTab = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.closetab = New System.Windows.Forms.ToolStripMenuItem()
        Me.copy_close_sep = New System.Windows.Forms.ToolStripSeparator()
        Me.copytab = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUseDefaults = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUseCurrent = New System.Windows.Forms.ToolStripMenuItem()
        Me.MotionTmr = New System.Windows.Forms.Timer(Me.components)
        Me.MSecTmr = New System.Windows.Forms.Timer(Me.components)
        Me.RunPgmTmr = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.ToolStripContainer1.SuspendLayout()
        Me.ssCyriRioProgrammer.SuspendLayout()
        Me.mnuCyriRioPgmmr.SuspendLayout()
        Me.tsCyriRioPgmmr.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.pnlTab.SuspendLayout()
        Me.tsProgramControl.SuspendLayout()
        Me.gbProgramControl.SuspendLayout()
        Me.pnlPgmDisplay.SuspendLayout()
        Me.mnuVelocity.SuspendLayout()
        Me.mnuPosition.SuspendLayout()
        Me.gbxPrintConsole.SuspendLayout()
        Me.mnuPrtConsole.SuspendLayout()
        Me.gbxWatchList.SuspendLayout()
        Me.mnuWatchList.SuspendLayout()
        Me.pnlGraph.SuspendLayout()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlIO.SuspendLayout()
        CType(Me.nudAnalogIn, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlASMD_IO.SuspendLayout()
        CType(Me.nudIO5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbProgram.SuspendLayout()
        Me.gbIO.SuspendLayout()
        Me.gbMotion.SuspendLayout()
        Me.gbGlobal.SuspendLayout()
        Me.mnuGeneral.SuspendLayout()
        Me.mnuTab.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStripContainer1
        '
        '
        'ToolStripContainer1.ContentPanel
        '
        Me.ToolStripContainer1.ContentPanel.Size = New System.Drawing.Size(522, 0)
        Me.ToolStripContainer1.Location = New System.Drawing.Point(4, 3)
        Me.ToolStripContainer1.Name = "ToolStripContainer1"
        Me.ToolStripContainer1.Size = New System.Drawing.Size(522, 21)
        Me.ToolStripContainer1.TabIndex = 0
        Me.ToolStripContainer1.Text = "ToolStripContainer1"
        '
        'ssCyriRioProgrammer
        '
        Me.ssCyriRioProgrammer.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(149, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.ssCyriRioProgrammer.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.sblMessages, Me.sblLine_Column})
        Me.ssCyriRioProgrammer.Location = New System.Drawing.Point(0, 721)
        Me.ssCyriRioProgrammer.Name = "ssCyriRioProgrammer"
        Me.ssCyriRioProgrammer.ShowItemToolTips = True
        Me.ssCyriRioProgrammer.Size = New System.Drawing.Size(901, 22)
        Me.ssCyriRioProgrammer.SizingGrip = False
        Me.ssCyriRioProgrammer.TabIndex = 3
        '
        'sblMessages
        '
        Me.sblMessages.AutoSize = False
        Me.sblMessages.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(149, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.sblMessages.ForeColor = System.Drawing.Color.White
        Me.sblMessages.Name = "sblMessages"
        Me.sblMessages.Size = New System.Drawing.Size(500, 17)
        Me.sblMessages.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.sblMessages.ToolTipText = "Error messages"
        '
        'sblLine_Column
        '
        Me.sblLine_Column.AutoSize = False
        Me.sblLine_Column.ForeColor = System.Drawing.Color.White
        Me.sblLine_Column.Name = "sblLine_Column"
        Me.sblLine_Column.Size = New System.Drawing.Size(386, 17)
        Me.sblLine_Column.Spring = True
        '
        'mnuCyriRioPgmmr
        '
        Me.mnuCyriRioPgmmr.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuEdit, Me.mnuView, Me.mnuTransfer, Me.mnuUpgrade, Me.mnuHelp})
        Me.mnuCyriRioPgmmr.Location = New System.Drawing.Point(0, 0)
        Me.mnuCyriRioPgmmr.Name = "mnuCyriRioPgmmr"
        Me.mnuCyriRioPgmmr.Size = New System.Drawing.Size(901, 24)
        Me.mnuCyriRioPgmmr.TabIndex = 5
        Me.mnuCyriRioPgmmr.Text = "MenuStrip1"
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuNewEditTab, Me.mnuNewTerminalTab, Me.mnuOpen, Me.mnuSave, Me.mnuSaveAs, Me.mnuPrint, Me.ToolStripMenuItem1, Me.mnuLoadPrefs, Me.ToolStripMenuItem2, Me.mnuExit, Me.tssPrevFiles})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Size = New System.Drawing.Size(35, 20)
        Me.mnuFile.Text = "File"
        '
        'mnuNewEditTab
        '
        Me.mnuNewEditTab.Name = "mnuNewEditTab"
        Me.mnuNewEditTab.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.mnuNewEditTab.Size = New System.Drawing.Size(189, 22)
        Me.mnuNewEditTab.Text = "New Program..."
        '
        'mnuNewTerminalTab
        '
        Me.mnuNewTerminalTab.Name = "mnuNewTerminalTab"
        Me.mnuNewTerminalTab.Size = New System.Drawing.Size(189, 22)
        Me.mnuNewTerminalTab.Text = "New Terminal..."
        '
        'mnuOpen
        '
        Me.mnuOpen.Name = "mnuOpen"
        Me.mnuOpen.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.mnuOpen.Size = New System.Drawing.Size(189, 22)
        Me.mnuOpen.Text = "Open..."
        '
        'mnuSave
        '
        Me.mnuSave.Name = "mnuSave"
        Me.mnuSave.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.mnuSave.Size = New System.Drawing.Size(189, 22)
        Me.mnuSave.Text = "Save"
        '
        'mnuSaveAs
        '
        Me.mnuSaveAs.Name = "mnuSaveAs"
        Me.mnuSaveAs.Size = New System.Drawing.Size(189, 22)
        Me.mnuSaveAs.Text = "Save as..."
        '
        'mnuPrint
        '
        Me.mnuPrint.Name = "mnuPrint"
        Me.mnuPrint.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.mnuPrint.Size = New System.Drawing.Size(189, 22)
        Me.mnuPrint.Text = "Print..."
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(186, 6)
        '
        'mnuLoadPrefs
        '
        Me.mnuLoadPrefs.Name = "mnuLoadPrefs"
        Me.mnuLoadPrefs.Size = New System.Drawing.Size(189, 22)
        Me.mnuLoadPrefs.Text = "Load Preferences..."
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(186, 6)
        '
        'mnuExit
        '
        Me.mnuExit.Name = "mnuExit"
        Me.mnuExit.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F4), System.Windows.Forms.Keys)
        Me.mnuExit.Size = New System.Drawing.Size(189, 22)
        Me.mnuExit.Text = "Exit"
        '
        'tssPrevFiles
        '
        Me.tssPrevFiles.Name = "tssPrevFiles"
        Me.tssPrevFiles.Size = New System.Drawing.Size(186, 6)
        Me.tssPrevFiles.Visible = False
        '
        'mnuEdit
        '
        Me.mnuEdit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.undo, Me.redo, Me.ToolStripSeparator3, Me.cut, Me.copy, Me.paste, Me.delete, Me.ToolStripSeparator8, Me.selall, Me.ToolStripSeparator4, Me.find, Me.findnext, Me.replace, Me.ToolStripSeparator5, Me.prefs, Me.ToolStripSeparator6, Me.saveprefs, Me.saveprefsas})
        Me.mnuEdit.Name = "mnuEdit"
        Me.mnuEdit.Size = New System.Drawing.Size(37, 20)
        Me.mnuEdit.Text = "Edit"
        '
        'undo
        '
        Me.undo.Name = "undo"
        Me.undo.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Z), System.Windows.Forms.Keys)
        Me.undo.Size = New System.Drawing.Size(186, 22)
        Me.undo.Text = "Undo"
        '
        'redo
        '
        Me.redo.Name = "redo"
        Me.redo.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Y), System.Windows.Forms.Keys)
        Me.redo.Size = New System.Drawing.Size(186, 22)
        Me.redo.Text = "Redo"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(183, 6)
        '
        'cut
        '
        Me.cut.Name = "cut"
        Me.cut.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.cut.Size = New System.Drawing.Size(186, 22)
        Me.cut.Text = "Cut"
        '
        'copy
        '
        Me.copy.Name = "copy"
        Me.copy.Size = New System.Drawing.Size(186, 22)
        Me.copy.Text = "Copy"
        '
        'paste
        '
        Me.paste.Name = "paste"
        Me.paste.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.paste.Size = New System.Drawing.Size(186, 22)
        Me.paste.Text = "Paste"
        '
        'delete
        '
        Me.delete.Name = "delete"
        Me.delete.ShortcutKeys = System.Windows.Forms.Keys.Delete
        Me.delete.Size = New System.Drawing.Size(186, 22)
        Me.delete.Text = "Delete"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(183, 6)
        '
        'selall
        '
        Me.selall.Name = "selall"
        Me.selall.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.selall.Size = New System.Drawing.Size(186, 22)
        Me.selall.Text = "Select All"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(183, 6)
        '
        'find
        '
        Me.find.Name = "find"
        Me.find.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.find.Size = New System.Drawing.Size(186, 22)
        Me.find.Text = "Find..."
        '
        'findnext
        '
        Me.findnext.Name = "findnext"
        Me.findnext.ShortcutKeys = System.Windows.Forms.Keys.F3
        Me.findnext.Size = New System.Drawing.Size(186, 22)
        Me.findnext.Text = "Find Next"
        '
        'replace
        '
        Me.replace.Name = "replace"
        Me.replace.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.H), System.Windows.Forms.Keys)
        Me.replace.Size = New System.Drawing.Size(186, 22)
        Me.replace.Text = "Replace"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(183, 6)
        '
        'prefs
        '
        Me.prefs.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmGeneral, Me.tsmEditor, Me.tsmTerminal})
        Me.prefs.Name = "prefs"
        Me.prefs.Size = New System.Drawing.Size(186, 22)
        Me.prefs.Text = "Preferences"
        '
        'tsmGeneral
        '
        Me.tsmGeneral.Name = "tsmGeneral"
        Me.tsmGeneral.Size = New System.Drawing.Size(156, 22)
        Me.tsmGeneral.Text = "General Settings"
        '
        'tsmEditor
        '
        Me.tsmEditor.Name = "tsmEditor"
        Me.tsmEditor.Size = New System.Drawing.Size(156, 22)
        Me.tsmEditor.Text = "Editor Settings"
        '
        'tsmTerminal
        '
        Me.tsmTerminal.Name = "tsmTerminal"
        Me.tsmTerminal.Size = New System.Drawing.Size(156, 22)
        Me.tsmTerminal.Text = "Terminal Settings"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(183, 6)
        '
        'saveprefs
        '
        Me.saveprefs.Name = "saveprefs"
        Me.saveprefs.Size = New System.Drawing.Size(186, 22)
        Me.saveprefs.Text = "Save Preferences"
        '
        'saveprefsas
        '
        Me.saveprefsas.Name = "saveprefsas"
        Me.saveprefsas.Size = New System.Drawing.Size(186, 22)
        Me.saveprefsas.Text = "Save Preferences As..."
        '
        'mnuView
        '
        Me.mnuView.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuErrorLists, Me.ToolStripSeparator20, Me.mnuFindComm})
        Me.mnuView.Name = "mnuView"
        Me.mnuView.Size = New System.Drawing.Size(41, 20)
        Me.mnuView.Text = "View"
        '
        'mnuErrorLists
        '
        Me.mnuErrorLists.Name = "mnuErrorLists"
        Me.mnuErrorLists.Size = New System.Drawing.Size(172, 22)
        Me.mnuErrorLists.Text = "Error Lists"
        '
        'ToolStripSeparator20
        '
        Me.ToolStripSeparator20.Name = "ToolStripSeparator20"
        Me.ToolStripSeparator20.Size = New System.Drawing.Size(169, 6)
        '
        'mnuFindComm
        '
        Me.mnuFindComm.Enabled = False
        Me.mnuFindComm.Name = "mnuFindComm"
        Me.mnuFindComm.Size = New System.Drawing.Size(172, 22)
        Me.mnuFindComm.Text = "Find Comm. Settings"
        '
        'mnuTransfer
        '
        Me.mnuTransfer.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuUpload, Me.mnuDownload, Me.ToolStripMenuItem6, Me.mnuCapture, Me.mnuPauseCapture, Me.mnuStopCapture})
        Me.mnuTransfer.Name = "mnuTransfer"
        Me.mnuTransfer.Size = New System.Drawing.Size(60, 20)
        Me.mnuTransfer.Text = "Transfer"
        '
        'mnuUpload
        '
        Me.mnuUpload.Name = "mnuUpload"
        Me.mnuUpload.Size = New System.Drawing.Size(145, 22)
        Me.mnuUpload.Text = "Upload"
        '
        'mnuDownload
        '
        Me.mnuDownload.Name = "mnuDownload"
        Me.mnuDownload.Size = New System.Drawing.Size(145, 22)
        Me.mnuDownload.Text = "Download"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(142, 6)
        '
        'mnuCapture
        '
        Me.mnuCapture.Name = "mnuCapture"
        Me.mnuCapture.Size = New System.Drawing.Size(145, 22)
        Me.mnuCapture.Text = "Capture"
        '
        'mnuPauseCapture
        '
        Me.mnuPauseCapture.Name = "mnuPauseCapture"
        Me.mnuPauseCapture.Size = New System.Drawing.Size(145, 22)
        Me.mnuPauseCapture.Text = "Pause Capture"
        Me.mnuPauseCapture.Visible = False
        '
        'mnuStopCapture
        '
        Me.mnuStopCapture.Name = "mnuStopCapture"
        Me.mnuStopCapture.Size = New System.Drawing.Size(145, 22)
        Me.mnuStopCapture.Text = "Stop Capture"
        Me.mnuStopCapture.Visible = False
        '
        'mnuUpgrade
        '
        Me.mnuUpgrade.Name = "mnuUpgrade"
        Me.mnuUpgrade.Size = New System.Drawing.Size(101, 20)
        Me.mnuUpgrade.Text = "Update Firmware"
        '
        'mnuHelp
        '
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAbout})
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Size = New System.Drawing.Size(40, 20)
        Me.mnuHelp.Text = "Help"
        '
        'mnuAbout
        '
        Me.mnuAbout.Name = "mnuAbout"
        Me.mnuAbout.Size = New System.Drawing.Size(237, 22)
        Me.mnuAbout.Text = "About Motion Control Programmer"
        '
        'ofdEditor
        '
        Me.ofdEditor.FileName = "strDocFileName"
        '
        'tsCyriRioPgmmr
        '
        Me.tsCyriRioPgmmr.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbtnNew, Me.tsbtnOpen, Me.tsbtnSave, Me.ToolStripSeparator1, Me.tsbtnCut, Me.tsbtnCopy, Me.tsbtnPaste, Me.ToolStripSeparator2, Me.tsbtnPrint, Me.ToolStripSeparator13, Me.tsbtnProperties, Me.ToolStripSeparator14, Me.tsbtnClearTerminal, Me.ToolStripButton10, Me.ToolStripButton11, Me.ToolStripButton13, Me.ToolStripButton14, Me.ToolStripButton15})
        Me.tsCyriRioPgmmr.Location = New System.Drawing.Point(0, 24)
        Me.tsCyriRioPgmmr.Name = "tsCyriRioPgmmr"
        Me.tsCyriRioPgmmr.Size = New System.Drawing.Size(901, 25)
        Me.tsCyriRioPgmmr.TabIndex = 6
        Me.tsCyriRioPgmmr.Text = "ToolStrip1"
        '
        'tsbtnNew
        '
        Me.tsbtnNew.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnNew.Image = CType(resources.GetObject("tsbtnNew.Image"), System.Drawing.Image)
        Me.tsbtnNew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnNew.Name = "tsbtnNew"
        Me.tsbtnNew.Size = New System.Drawing.Size(23, 22)
        Me.tsbtnNew.Text = "ToolStripButton1"
        Me.tsbtnNew.ToolTipText = "New Program"
        '
        'tsbtnOpen
        '
        Me.tsbtnOpen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnOpen.Image = CType(resources.GetObject("tsbtnOpen.Image"), System.Drawing.Image)
        Me.tsbtnOpen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnOpen.Name = "tsbtnOpen"
        Me.tsbtnOpen.Size = New System.Drawing.Size(23, 22)
        Me.tsbtnOpen.Text = "ToolStripButton2"
        Me.tsbtnOpen.ToolTipText = "Open Program"
        '
        'tsbtnSave
        '
        Me.tsbtnSave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnSave.Image = CType(resources.GetObject("tsbtnSave.Image"), System.Drawing.Image)
        Me.tsbtnSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnSave.Name = "tsbtnSave"
        Me.tsbtnSave.Size = New System.Drawing.Size(23, 22)
        Me.tsbtnSave.Text = "ToolStripButton3"
        Me.tsbtnSave.ToolTipText = "Save"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'tsbtnCut
        '
        Me.tsbtnCut.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnCut.Image = CType(resources.GetObject("tsbtnCut.Image"), System.Drawing.Image)
        Me.tsbtnCut.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnCut.Name = "tsbtnCut"
        Me.tsbtnCut.Size = New System.Drawing.Size(23, 22)
        Me.tsbtnCut.Text = "ToolStripButton4"
        Me.tsbtnCut.ToolTipText = "Cut"
        '
        'tsbtnCopy
        '
        Me.tsbtnCopy.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnCopy.Image = CType(resources.GetObject("tsbtnCopy.Image"), System.Drawing.Image)
        Me.tsbtnCopy.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnCopy.Name = "tsbtnCopy"
        Me.tsbtnCopy.Size = New System.Drawing.Size(23, 22)
        Me.tsbtnCopy.Text = "ToolStripButton5"
        Me.tsbtnCopy.ToolTipText = "Copy"
        '
        'tsbtnPaste
        '
        Me.tsbtnPaste.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnPaste.Image = CType(resources.GetObject("tsbtnPaste.Image"), System.Drawing.Image)
        Me.tsbtnPaste.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnPaste.Name = "tsbtnPaste"
        Me.tsbtnPaste.Size = New System.Drawing.Size(23, 22)
        Me.tsbtnPaste.Text = "ToolStripButton6"
        Me.tsbtnPaste.ToolTipText = "Paste"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'tsbtnPrint
        '
        Me.tsbtnPrint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnPrint.Image = CType(resources.GetObject("tsbtnPrint.Image"), System.Drawing.Image)
        Me.tsbtnPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnPrint.Name = "tsbtnPrint"
        Me.tsbtnPrint.Size = New System.Drawing.Size(23, 22)
        Me.tsbtnPrint.Text = "ToolStripButton7"
        Me.tsbtnPrint.ToolTipText = "Print"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(6, 25)
        '
        'tsbtnProperties
        '
        Me.tsbtnProperties.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnProperties.Image = CType(resources.GetObject("tsbtnProperties.Image"), System.Drawing.Image)
        Me.tsbtnProperties.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnProperties.Name = "tsbtnProperties"
        Me.tsbtnProperties.Size = New System.Drawing.Size(23, 22)
        Me.tsbtnProperties.Text = "ToolStripButton8"
        Me.tsbtnProperties.ToolTipText = "Properties"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(6, 25)
        '
        'tsbtnClearTerminal
        '
        Me.tsbtnClearTerminal.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnClearTerminal.Image = CType(resources.GetObject("tsbtnClearTerminal.Image"), System.Drawing.Image)
        Me.tsbtnClearTerminal.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnClearTerminal.Name = "tsbtnClearTerminal"
        Me.tsbtnClearTerminal.Size = New System.Drawing.Size(23, 22)
        Me.tsbtnClearTerminal.Text = "Clear Terminal Contents"
        '
        'ToolStripButton10
        '
        Me.ToolStripButton10.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton10.Image = CType(resources.GetObject("ToolStripButton10.Image"), System.Drawing.Image)
        Me.ToolStripButton10.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton10.Name = "ToolStripButton10"
        Me.ToolStripButton10.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton10.Text = "ToolStripButton10"
        Me.ToolStripButton10.Visible = False
        '
        'ToolStripButton11
        '
        Me.ToolStripButton11.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton11.Image = CType(resources.GetObject("ToolStripButton11.Image"), System.Drawing.Image)
        Me.ToolStripButton11.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton11.Name = "ToolStripButton11"
        Me.ToolStripButton11.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton11.Text = "ToolStripButton11"
        Me.ToolStripButton11.Visible = False
        '
        'ToolStripButton13
        '
        Me.ToolStripButton13.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton13.Image = CType(resources.GetObject("ToolStripButton13.Image"), System.Drawing.Image)
        Me.ToolStripButton13.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton13.Name = "ToolStripButton13"
        Me.ToolStripButton13.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton13.Text = "ToolStripButton13"
        Me.ToolStripButton13.Visible = False
        '
        'ToolStripButton14
        '
        Me.ToolStripButton14.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton14.Image = CType(resources.GetObject("ToolStripButton14.Image"), System.Drawing.Image)
        Me.ToolStripButton14.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton14.Name = "ToolStripButton14"
        Me.ToolStripButton14.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton14.Text = "ToolStripButton14"
        Me.ToolStripButton14.Visible = False
        '
        'ToolStripButton15
        '
        Me.ToolStripButton15.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton15.Image = CType(resources.GetObject("ToolStripButton15.Image"), System.Drawing.Image)
        Me.ToolStripButton15.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton15.Name = "ToolStripButton15"
        Me.ToolStripButton15.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton15.Text = "ToolStripButton15"
        Me.ToolStripButton15.Visible = False
        '
        'PrintDialog1
        '
        Me.PrintDialog1.AllowCurrentPage = True
        Me.PrintDialog1.AllowSelection = True
        Me.PrintDialog1.UseEXDialog = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.pnlTab)
        Me.Panel1.Controls.Add(Me.btnStartPgmming)
        Me.Panel1.Controls.Add(Me.gbProgramControl)
        Me.Panel1.Controls.Add(Me.gbProgram)
        Me.Panel1.Controls.Add(Me.gbIO)
        Me.Panel1.Controls.Add(Me.gbMotion)
        Me.Panel1.Controls.Add(Me.gbGlobal)
        Me.Panel1.Location = New System.Drawing.Point(2, 73)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(897, 648)
        Me.Panel1.TabIndex = 7
        '
        'pnlTab
        '
        Me.pnlTab.Controls.Add(Me.tsProgramControl)
        Me.pnlTab.Controls.Add(Me.tbEditor_Terminal)
        Me.pnlTab.Location = New System.Drawing.Point(3, 172)
        Me.pnlTab.Name = "pnlTab"
        Me.pnlTab.Size = New System.Drawing.Size(482, 474)
        Me.pnlTab.TabIndex = 30
        '
        'tsProgramControl
        '
        Me.tsProgramControl.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tscboSelectProgram, Me.ToolStripSeparator10, Me.tsbtnSimulator, Me.tsbtnMotor, Me.ToolStripSeparator11, Me.tsbtnRun, Me.tsbtnPause, Me.tsbtnStop, Me.ToolStripSeparator17, Me.tsbtnStepInto, Me.ToolStripSeparator15, Me.tsbtnBP, Me.tsbtnAddWatch, Me.ToolStripSeparator12, Me.tsbtnErrorLog, Me.tsbtnStackViewer})
        Me.tsProgramControl.Location = New System.Drawing.Point(0, 0)
        Me.tsProgramControl.Name = "tsProgramControl"
        Me.tsProgramControl.Size = New System.Drawing.Size(482, 25)
        Me.tsProgramControl.TabIndex = 30
        Me.tsProgramControl.Text = "ToolStrip1"
        '
        'tscboSelectProgram
        '
        Me.tscboSelectProgram.Enabled = False
        Me.tscboSelectProgram.Name = "tscboSelectProgram"
        Me.tscboSelectProgram.Size = New System.Drawing.Size(121, 25)
        Me.tscboSelectProgram.ToolTipText = "Start execution at selected Label"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(6, 25)
        '
        'tsbtnSimulator
        '
        Me.tsbtnSimulator.CheckOnClick = True
        Me.tsbtnSimulator.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbtnSimulator.Image = CType(resources.GetObject("tsbtnSimulator.Image"), System.Drawing.Image)
        Me.tsbtnSimulator.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnSimulator.Name = "tsbtnSimulator"
        Me.tsbtnSimulator.Size = New System.Drawing.Size(29, 22)
        Me.tsbtnSimulator.Text = "SIM"
        Me.tsbtnSimulator.ToolTipText = "Simulate Drive Action"
        '
        'tsbtnMotor
        '
        Me.tsbtnMotor.CheckOnClick = True
        Me.tsbtnMotor.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbtnMotor.Image = CType(resources.GetObject("tsbtnMotor.Image"), System.Drawing.Image)
        Me.tsbtnMotor.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnMotor.Name = "tsbtnMotor"
        Me.tsbtnMotor.Size = New System.Drawing.Size(31, 22)
        Me.tsbtnMotor.Text = "DRV"
        Me.tsbtnMotor.ToolTipText = "Send to Drive"
        Me.tsbtnMotor.Visible = False
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(6, 25)
        '
        'tsbtnRun
        '
        Me.tsbtnRun.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnRun.Enabled = False
        Me.tsbtnRun.Image = CType(resources.GetObject("tsbtnRun.Image"), System.Drawing.Image)
        Me.tsbtnRun.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnRun.Name = "tsbtnRun"
        Me.tsbtnRun.Size = New System.Drawing.Size(23, 22)
        Me.tsbtnRun.ToolTipText = "Run Currently Selected Program"
        '
        'tsbtnPause
        '
        Me.tsbtnPause.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnPause.Enabled = False
        Me.tsbtnPause.Image = CType(resources.GetObject("tsbtnPause.Image"), System.Drawing.Image)
        Me.tsbtnPause.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnPause.Name = "tsbtnPause"
        Me.tsbtnPause.Size = New System.Drawing.Size(23, 22)
        Me.tsbtnPause.ToolTipText = "Pause Currently Running Program"
        '
        'tsbtnStop
        '
        Me.tsbtnStop.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnStop.Enabled = False
        Me.tsbtnStop.Image = CType(resources.GetObject("tsbtnStop.Image"), System.Drawing.Image)
        Me.tsbtnStop.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnStop.Name = "tsbtnStop"
        Me.tsbtnStop.Size = New System.Drawing.Size(23, 22)
        Me.tsbtnStop.ToolTipText = "Stop Currently Running Program"
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        Me.ToolStripSeparator17.Size = New System.Drawing.Size(6, 25)
        '
        'tsbtnStepInto
        '
        Me.tsbtnStepInto.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnStepInto.Enabled = False
        Me.tsbtnStepInto.Image = CType(resources.GetObject("tsbtnStepInto.Image"), System.Drawing.Image)
        Me.tsbtnStepInto.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnStepInto.Name = "tsbtnStepInto"
        Me.tsbtnStepInto.Size = New System.Drawing.Size(23, 22)
        Me.tsbtnStepInto.ToolTipText = "Step Through Currently Selected Program"
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(6, 25)
        '
        'tsbtnBP
        '
        Me.tsbtnBP.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnBP.Enabled = False
        Me.tsbtnBP.Image = CType(resources.GetObject("tsbtnBP.Image"), System.Drawing.Image)
        Me.tsbtnBP.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnBP.Name = "tsbtnBP"
        Me.tsbtnBP.Size = New System.Drawing.Size(23, 22)
        Me.tsbtnBP.ToolTipText = "Toggle Break Point at Current Program Line"
        '
        'tsbtnAddWatch
        '
        Me.tsbtnAddWatch.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnAddWatch.Enabled = False
        Me.tsbtnAddWatch.Image = CType(resources.GetObject("tsbtnAddWatch.Image"), System.Drawing.Image)
        Me.tsbtnAddWatch.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnAddWatch.Name = "tsbtnAddWatch"
        Me.tsbtnAddWatch.Size = New System.Drawing.Size(23, 22)
        Me.tsbtnAddWatch.ToolTipText = "Add to Watch List"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(6, 25)
        '
        'tsbtnErrorLog
        '
        Me.tsbtnErrorLog.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnErrorLog.Enabled = False
        Me.tsbtnErrorLog.Image = CType(resources.GetObject("tsbtnErrorLog.Image"), System.Drawing.Image)
        Me.tsbtnErrorLog.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnErrorLog.Name = "tsbtnErrorLog"
        Me.tsbtnErrorLog.Size = New System.Drawing.Size(23, 22)
        Me.tsbtnErrorLog.ToolTipText = "Send Error Log to Print Console"
        '
        'tsbtnStackViewer
        '
        Me.tsbtnStackViewer.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnStackViewer.Enabled = False
        Me.tsbtnStackViewer.Image = CType(resources.GetObject("tsbtnStackViewer.Image"), System.Drawing.Image)
        Me.tsbtnStackViewer.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnStackViewer.Name = "tsbtnStackViewer"
        Me.tsbtnStackViewer.Size = New System.Drawing.Size(23, 22)
        Me.tsbtnStackViewer.ToolTipText = "Show Simulator User Program Call Stack"
        '
        'tbEditor_Terminal
        '
        Me.tbEditor_Terminal.ContextMenuStrip = Me.mnuTab
        Me.tbEditor_Terminal.Location = New System.Drawing.Point(3, 28)
        Me.tbEditor_Terminal.Name = "tbEditor_Terminal"
        Me.tbEditor_Terminal.SelectedIndex = 0
        Me.tbEditor_Terminal.ShowToolTips = True
        Me.tbEditor_Terminal.Size = New System.Drawing.Size(476, 443)
        Me.tbEditor_Terminal.TabIndex = 22
        '
        'btnStartPgmming
        '
        Me.btnStartPgmming.Location = New System.Drawing.Point(22, 126)
        Me.btnStartPgmming.Name = "btnStartPgmming"
        Me.btnStartPgmming.Size = New System.Drawing.Size(120, 23)
        Me.btnStartPgmming.TabIndex = 29
        Me.btnStartPgmming.Text = "Start Programming"
        Me.btnStartPgmming.UseVisualStyleBackColor = True
        '
        'gbProgramControl
        '
        Me.gbProgramControl.Controls.Add(Me.lblPosition)
        Me.gbProgramControl.Controls.Add(Me.lblVelocity)
        Me.gbProgramControl.Controls.Add(Me.pnlPgmDisplay)
        Me.gbProgramControl.Location = New System.Drawing.Point(507, 172)
        Me.gbProgramControl.Name = "gbProgramControl"
        Me.gbProgramControl.Size = New System.Drawing.Size(386, 472)
        Me.gbProgramControl.TabIndex = 27
        Me.gbProgramControl.TabStop = False
        Me.gbProgramControl.Text = "Program Results"
        '
        'lblPosition
        '
        Me.lblPosition.AutoSize = True
        Me.lblPosition.Location = New System.Drawing.Point(310, 8)
        Me.lblPosition.Name = "lblPosition"
        Me.lblPosition.Size = New System.Drawing.Size(44, 13)
        Me.lblPosition.TabIndex = 32
        Me.lblPosition.Text = "Position"
        Me.lblPosition.Visible = False
        '
        'lblVelocity
        '
        Me.lblVelocity.AutoSize = True
        Me.lblVelocity.Location = New System.Drawing.Point(231, 8)
        Me.lblVelocity.Name = "lblVelocity"
        Me.lblVelocity.Size = New System.Drawing.Size(44, 13)
        Me.lblVelocity.TabIndex = 31
        Me.lblVelocity.Text = "Velocity"
        Me.lblVelocity.Visible = False
        '
        'pnlPgmDisplay
        '
        Me.pnlPgmDisplay.Controls.Add(Me.txtVelocity)
        Me.pnlPgmDisplay.Controls.Add(Me.txtPosition)
        Me.pnlPgmDisplay.Controls.Add(Me.cboGraphType)
        Me.pnlPgmDisplay.Controls.Add(Me.gbxPrintConsole)
        Me.pnlPgmDisplay.Controls.Add(Me.gbxWatchList)
        Me.pnlPgmDisplay.Controls.Add(Me.lblPlotType)
        Me.pnlPgmDisplay.Controls.Add(Me.pnlGraph)
        Me.pnlPgmDisplay.Controls.Add(Me.pnlIO)
        Me.pnlPgmDisplay.Controls.Add(Me.pnlASMD_IO)
        Me.pnlPgmDisplay.Location = New System.Drawing.Point(3, 21)
        Me.pnlPgmDisplay.Name = "pnlPgmDisplay"
        Me.pnlPgmDisplay.Size = New System.Drawing.Size(377, 447)
        Me.pnlPgmDisplay.TabIndex = 30
        Me.pnlPgmDisplay.Visible = False
        '
        'txtVelocity
        '
        Me.txtVelocity.ContextMenuStrip = Me.mnuVelocity
        Me.txtVelocity.ContextMenu = Nothing
        Me.txtVelocity.Location = New System.Drawing.Point(211, 4)
        Me.txtVelocity.Name = "txtVelocity"
        Me.txtVelocity.Size = New System.Drawing.Size(75, 20)
        Me.txtVelocity.TabIndex = 38
        Me.txtVelocity.Text = "0"
        Me.txtVelocity.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'mnuVelocity
        '
        Me.mnuVelocity.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmnuVelCopy, Me.tsmnuVelPaste, Me.ToolStripSeparator19, Me.tsmnuVelSetZero})
        Me.mnuVelocity.Name = "mnuPosition"
        Me.mnuVelocity.Size = New System.Drawing.Size(129, 76)
        '
        'tsmnuVelCopy
        '
        Me.tsmnuVelCopy.Name = "tsmnuVelCopy"
        Me.tsmnuVelCopy.Size = New System.Drawing.Size(128, 22)
        Me.tsmnuVelCopy.Text = "Copy"
        '
        'tsmnuVelPaste
        '
        Me.tsmnuVelPaste.Name = "tsmnuVelPaste"
        Me.tsmnuVelPaste.Size = New System.Drawing.Size(128, 22)
        Me.tsmnuVelPaste.Text = "Paste"
        '
        'ToolStripSeparator19
        '
        Me.ToolStripSeparator19.Name = "ToolStripSeparator19"
        Me.ToolStripSeparator19.Size = New System.Drawing.Size(125, 6)
        '
        'tsmnuVelSetZero
        '
        Me.tsmnuVelSetZero.Name = "tsmnuVelSetZero"
        Me.tsmnuVelSetZero.Size = New System.Drawing.Size(128, 22)
        Me.tsmnuVelSetZero.Text = "Set to Zero"
        '
        'txtPosition
        '
        Me.txtPosition.ContextMenuStrip = Me.mnuPosition
        Me.txtPosition.ContextMenu = Nothing
        Me.txtPosition.Location = New System.Drawing.Point(292, 4)
        Me.txtPosition.Name = "txtPosition"
        Me.txtPosition.Size = New System.Drawing.Size(75, 20)
        Me.txtPosition.TabIndex = 37
        Me.txtPosition.Text = "0"
        Me.txtPosition.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'mnuPosition
        '
        Me.mnuPosition.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmnuPosCopy, Me.tsmnuPosPaste, Me.ToolStripSeparator18, Me.tsmnuPosSetZero})
        Me.mnuPosition.Name = "mnuPosition"
        Me.mnuPosition.Size = New System.Drawing.Size(129, 76)
        '
        'tsmnuPosCopy
        '
        Me.tsmnuPosCopy.Name = "tsmnuPosCopy"
        Me.tsmnuPosCopy.Size = New System.Drawing.Size(128, 22)
        Me.tsmnuPosCopy.Text = "Copy"
        '
        'tsmnuPosPaste
        '
        Me.tsmnuPosPaste.Name = "tsmnuPosPaste"
        Me.tsmnuPosPaste.Size = New System.Drawing.Size(128, 22)
        Me.tsmnuPosPaste.Text = "Paste"
        '
        'ToolStripSeparator18
        '
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        Me.ToolStripSeparator18.Size = New System.Drawing.Size(125, 6)
        '
        'tsmnuPosSetZero
        '
        Me.tsmnuPosSetZero.Name = "tsmnuPosSetZero"
        Me.tsmnuPosSetZero.Size = New System.Drawing.Size(128, 22)
        Me.tsmnuPosSetZero.Text = "Set to Zero"
        '
        'cboGraphType
        '
        Me.cboGraphType.ContextMenuStrip = Me.mnuBlank
        Me.cboGraphType.FormattingEnabled = True
        Me.cboGraphType.Items.AddRange(New Object() {"select graph type...", "Velocity vs Position", "Velocity vs Time", "Position vs Time"})
        Me.cboGraphType.Location = New System.Drawing.Point(64, 3)
        Me.cboGraphType.Name = "cboGraphType"
        Me.cboGraphType.Size = New System.Drawing.Size(123, 21)
        Me.cboGraphType.TabIndex = 34
        '
        'mnuBlank
        '
        Me.mnuBlank.Name = "mnuVelocity"
        Me.mnuBlank.Size = New System.Drawing.Size(61, 4)
        '
        'gbxPrintConsole
        '
        Me.gbxPrintConsole.Controls.Add(Me.txtPrintConsole)
        Me.gbxPrintConsole.Location = New System.Drawing.Point(2, 255)
        Me.gbxPrintConsole.Name = "gbxPrintConsole"
        Me.gbxPrintConsole.Size = New System.Drawing.Size(232, 189)
        Me.gbxPrintConsole.TabIndex = 32
        Me.gbxPrintConsole.TabStop = False
        Me.gbxPrintConsole.Text = "Console:"
        '
        'txtPrintConsole
        '
        Me.txtPrintConsole.ContextMenuStrip = Me.mnuPrtConsole
        Me.txtPrintConsole.ContextMenu = Nothing
        Me.txtPrintConsole.Location = New System.Drawing.Point(6, 16)
        Me.txtPrintConsole.Multiline = True
        Me.txtPrintConsole.Name = "txtPrintConsole"
        Me.txtPrintConsole.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtPrintConsole.ShortcutsEnabled = False
        Me.txtPrintConsole.Size = New System.Drawing.Size(220, 168)
        Me.txtPrintConsole.TabIndex = 0
        Me.txtPrintConsole.TabStop = False
        Me.txtPrintConsole.WordWrap = False
        '
        'mnuPrtConsole
        '
        Me.mnuPrtConsole.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.pccopy, Me.pcselall, Me.ToolStripSeparator9, Me.pcclear})
        Me.mnuPrtConsole.Name = "mnuPrtConsole"
        Me.mnuPrtConsole.Size = New System.Drawing.Size(118, 76)
        '
        'pccopy
        '
        Me.pccopy.Name = "pccopy"
        Me.pccopy.Size = New System.Drawing.Size(117, 22)
        Me.pccopy.Text = "Copy"
        '
        'pcselall
        '
        Me.pcselall.Name = "pcselall"
        Me.pcselall.Size = New System.Drawing.Size(117, 22)
        Me.pcselall.Text = "Select All"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(114, 6)
        '
        'pcclear
        '
        Me.pcclear.Name = "pcclear"
        Me.pcclear.Size = New System.Drawing.Size(117, 22)
        Me.pcclear.Text = "Clear"
        '
        'gbxWatchList
        '
        Me.gbxWatchList.Controls.Add(Me.lvWatchList)
        Me.gbxWatchList.Location = New System.Drawing.Point(240, 255)
        Me.gbxWatchList.Name = "gbxWatchList"
        Me.gbxWatchList.Size = New System.Drawing.Size(130, 190)
        Me.gbxWatchList.TabIndex = 31
        Me.gbxWatchList.TabStop = False
        Me.gbxWatchList.Text = "Watch List:"
        '
        'lvWatchList
        '
        Me.lvWatchList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.cN, Me.cV})
        Me.lvWatchList.ContextMenuStrip = Me.mnuWatchList
        Me.lvWatchList.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvWatchList.FullRowSelect = True
        Me.lvWatchList.GridLines = True
        Me.lvWatchList.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvWatchList.LabelEdit = True
        Me.lvWatchList.LabelWrap = False
        Me.lvWatchList.Location = New System.Drawing.Point(5, 16)
        Me.lvWatchList.MultiSelect = False
        Me.lvWatchList.Name = "lvWatchList"
        Me.lvWatchList.Size = New System.Drawing.Size(119, 168)
        Me.lvWatchList.TabIndex = 7
        Me.lvWatchList.UseCompatibleStateImageBehavior = False
        Me.lvWatchList.View = System.Windows.Forms.View.Details
        '
        'cN
        '
        Me.cN.Text = "Name"
        Me.cN.Width = 44
        '
        'cV
        '
        Me.cV.Text = "Value"
        Me.cV.Width = 67
        '
        'mnuWatchList
        '
        Me.mnuWatchList.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.addwatch, Me.delwatch})
        Me.mnuWatchList.Name = "mnuWatchList"
        Me.mnuWatchList.Size = New System.Drawing.Size(140, 48)
        '
        'addwatch
        '
        Me.addwatch.Name = "addwatch"
        Me.addwatch.Size = New System.Drawing.Size(139, 22)
        Me.addwatch.Text = "Add Watch"
        '
        'delwatch
        '
        Me.delwatch.Name = "delwatch"
        Me.delwatch.Size = New System.Drawing.Size(139, 22)
        Me.delwatch.Text = "Delete Watch"
        '
        'lblPlotType
        '
        Me.lblPlotType.Location = New System.Drawing.Point(7, 3)
        Me.lblPlotType.Name = "lblPlotType"
        Me.lblPlotType.Size = New System.Drawing.Size(55, 21)
        Me.lblPlotType.TabIndex = 30
        Me.lblPlotType.Text = "Plot Type:"
        Me.lblPlotType.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlGraph
        '
        Me.pnlGraph.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlGraph.Controls.Add(Me.Chart1)
        Me.pnlGraph.Location = New System.Drawing.Point(7, 30)
        Me.pnlGraph.Name = "pnlGraph"
        Me.pnlGraph.Size = New System.Drawing.Size(363, 135)
        Me.pnlGraph.TabIndex = 29
        '
        'Chart1
        '
        ChartArea1.AxisX.IsLabelAutoFit = False
        ChartArea1.AxisX.LabelAutoFitMaxFontSize = 6
        ChartArea1.AxisX.LabelAutoFitMinFontSize = 5
        ChartArea1.AxisX.LabelStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!)
        ChartArea1.AxisX.LineColor = System.Drawing.Color.DimGray
        ChartArea1.AxisX.MaximumAutoSize = 6.0!
        ChartArea1.AxisY.LabelAutoFitMaxFontSize = 6
        ChartArea1.AxisY.LabelAutoFitMinFontSize = 5
        ChartArea1.AxisY.LineColor = System.Drawing.Color.DimGray
        ChartArea1.CursorX.LineColor = System.Drawing.Color.Black
        ChartArea1.CursorY.LineColor = System.Drawing.Color.Black
        ChartArea1.IsSameFontSizeForAllAxes = True
        ChartArea1.Name = "ChartArea1"
        Me.Chart1.ChartAreas.Add(ChartArea1)
        Legend1.Enabled = False
        Legend1.Name = "Legend1"
        Me.Chart1.Legends.Add(Legend1)
        Me.Chart1.Location = New System.Drawing.Point(1, 1)
        Me.Chart1.Margin = New System.Windows.Forms.Padding(1)
        Me.Chart1.Name = "Chart1"
        Series1.ChartArea = "ChartArea1"
        Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Point
        Series1.Color = System.Drawing.Color.Red
        Series1.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Series1.IsVisibleInLegend = False
        Series1.Legend = "Legend1"
        Series1.MarkerSize = 2
        Series1.Name = "Series1"
        Series1.SmartLabelStyle.Enabled = False
        Series2.ChartArea = "ChartArea1"
        Series2.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Point
        Series2.Color = System.Drawing.Color.Blue
        Series2.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Series2.IsVisibleInLegend = False
        Series2.LabelAngle = 90
        Series2.Legend = "Legend1"
        Series2.MarkerSize = 2
        Series2.Name = "Series2"
        Me.Chart1.Series.Add(Series1)
        Me.Chart1.Series.Add(Series2)
        Me.Chart1.Size = New System.Drawing.Size(357, 129)
        Me.Chart1.TabIndex = 0
        '
        'pnlIO
        '
        Me.pnlIO.Controls.Add(Me.ckbI6)
        Me.pnlIO.Controls.Add(Me.lblAnalog)
        Me.pnlIO.Controls.Add(Me.nudAnalogIn)
        Me.pnlIO.Controls.Add(Me.ckbI1)
        Me.pnlIO.Controls.Add(Me.ckbI2)
        Me.pnlIO.Controls.Add(Me.ckbI3)
        Me.pnlIO.Controls.Add(Me.ckbI4)
        Me.pnlIO.Controls.Add(Me.ckbO2)
        Me.pnlIO.Controls.Add(Me.ckbO1)
        Me.pnlIO.Controls.Add(Me.ckbO3)
        Me.pnlIO.Location = New System.Drawing.Point(3, 169)
        Me.pnlIO.Name = "pnlIO"
        Me.pnlIO.Size = New System.Drawing.Size(371, 80)
        Me.pnlIO.TabIndex = 33
        '
        'ckbI6
        '
        Me.ckbI6.AutoCheck = False
        Me.ckbI6.AutoSize = True
        Me.ckbI6.Location = New System.Drawing.Point(286, 56)
        Me.ckbI6.Name = "ckbI6"
        Me.ckbI6.Size = New System.Drawing.Size(77, 18)
        Me.ckbI6.TabIndex = 78
        Me.ckbI6.Text = "Enc. Index"
        Me.ckbI6.UseCompatibleTextRendering = True
        Me.ckbI6.UseVisualStyleBackColor = True
        '
        'lblAnalog
        '
        Me.lblAnalog.AutoSize = True
        Me.lblAnalog.Location = New System.Drawing.Point(302, 33)
        Me.lblAnalog.Name = "lblAnalog"
        Me.lblAnalog.Size = New System.Drawing.Size(40, 13)
        Me.lblAnalog.TabIndex = 77
        Me.lblAnalog.Text = "Analog"
        Me.ToolTip1.SetToolTip(Me.lblAnalog, "Mouse Click to Select Units or Counts")
        '
        'nudAnalogIn
        '
        Me.nudAnalogIn.ContextMenuStrip = Me.mnuBlank
        Me.nudAnalogIn.DecimalPlaces = 3
        Me.nudAnalogIn.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.nudAnalogIn.Location = New System.Drawing.Point(294, 10)
        Me.nudAnalogIn.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudAnalogIn.Name = "nudAnalogIn"
        Me.nudAnalogIn.Size = New System.Drawing.Size(62, 20)
        Me.nudAnalogIn.TabIndex = 76
        Me.nudAnalogIn.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ckbI1
        '
        Me.ckbI1.AutoSize = True
        Me.ckbI1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckbI1.Location = New System.Drawing.Point(8, 60)
        Me.ckbI1.Name = "ckbI1"
        Me.ckbI1.Size = New System.Drawing.Size(35, 17)
        Me.ckbI1.TabIndex = 72
        Me.ckbI1.Text = "I1"
        Me.ckbI1.UseVisualStyleBackColor = True
        '
        'ckbI2
        '
        Me.ckbI2.AutoSize = True
        Me.ckbI2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckbI2.Location = New System.Drawing.Point(8, 42)
        Me.ckbI2.Name = "ckbI2"
        Me.ckbI2.Size = New System.Drawing.Size(35, 17)
        Me.ckbI2.TabIndex = 73
        Me.ckbI2.Text = "I2"
        Me.ckbI2.UseVisualStyleBackColor = True
        '
        'ckbI3
        '
        Me.ckbI3.AutoSize = True
        Me.ckbI3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckbI3.Location = New System.Drawing.Point(8, 24)
        Me.ckbI3.Name = "ckbI3"
        Me.ckbI3.Size = New System.Drawing.Size(35, 17)
        Me.ckbI3.TabIndex = 74
        Me.ckbI3.Text = "I3"
        Me.ckbI3.UseVisualStyleBackColor = True
        '
        'ckbI4
        '
        Me.ckbI4.AutoSize = True
        Me.ckbI4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckbI4.Location = New System.Drawing.Point(8, 6)
        Me.ckbI4.Name = "ckbI4"
        Me.ckbI4.Size = New System.Drawing.Size(35, 17)
        Me.ckbI4.TabIndex = 75
        Me.ckbI4.Text = "I4"
        Me.ckbI4.UseVisualStyleBackColor = True
        '
        'ckbO2
        '
        Me.ckbO2.AutoCheck = False
        Me.ckbO2.AutoSize = True
        Me.ckbO2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckbO2.Location = New System.Drawing.Point(146, 42)
        Me.ckbO2.Name = "ckbO2"
        Me.ckbO2.Size = New System.Drawing.Size(40, 17)
        Me.ckbO2.TabIndex = 70
        Me.ckbO2.Text = "O2"
        Me.ckbO2.UseVisualStyleBackColor = True
        '
        'ckbO1
        '
        Me.ckbO1.AutoCheck = False
        Me.ckbO1.AutoSize = True
        Me.ckbO1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckbO1.Location = New System.Drawing.Point(146, 60)
        Me.ckbO1.Name = "ckbO1"
        Me.ckbO1.Size = New System.Drawing.Size(40, 17)
        Me.ckbO1.TabIndex = 69
        Me.ckbO1.Text = "O1"
        Me.ckbO1.UseVisualStyleBackColor = True
        '
        'ckbO3
        '
        Me.ckbO3.AutoCheck = False
        Me.ckbO3.AutoSize = True
        Me.ckbO3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckbO3.Location = New System.Drawing.Point(146, 24)
        Me.ckbO3.Name = "ckbO3"
        Me.ckbO3.Size = New System.Drawing.Size(40, 17)
        Me.ckbO3.TabIndex = 71
        Me.ckbO3.Text = "O3"
        Me.ckbO3.UseVisualStyleBackColor = True
        '
        'pnlASMD_IO
        '
        Me.pnlASMD_IO.Controls.Add(Me.ckbIO12)
        Me.pnlASMD_IO.Controls.Add(Me.ckbIO6)
        Me.pnlASMD_IO.Controls.Add(Me.nudIO5)
        Me.pnlASMD_IO.Controls.Add(Me.ckbIO1)
        Me.pnlASMD_IO.Controls.Add(Me.ckbIO2)
        Me.pnlASMD_IO.Controls.Add(Me.ckbIO3)
        Me.pnlASMD_IO.Controls.Add(Me.ckbIO4)
        Me.pnlASMD_IO.Controls.Add(Me.ckbIO10)
        Me.pnlASMD_IO.Controls.Add(Me.ckbIO9)
        Me.pnlASMD_IO.Controls.Add(Me.ckbIO11)
        Me.pnlASMD_IO.Location = New System.Drawing.Point(0, 166)
        Me.pnlASMD_IO.Name = "pnlASMD_IO"
        Me.pnlASMD_IO.Size = New System.Drawing.Size(371, 80)
        Me.pnlASMD_IO.TabIndex = 36
        '
        'ckbIO12
        '
        Me.ckbIO12.AutoSize = True
        Me.ckbIO12.Location = New System.Drawing.Point(154, 6)
        Me.ckbIO12.Name = "ckbIO12"
        Me.ckbIO12.Size = New System.Drawing.Size(49, 17)
        Me.ckbIO12.TabIndex = 79
        Me.ckbIO12.Text = "IO12"
        Me.ckbIO12.UseVisualStyleBackColor = True
        '
        'ckbIO6
        '
        Me.ckbIO6.AutoSize = True
        Me.ckbIO6.Location = New System.Drawing.Point(294, 56)
        Me.ckbIO6.Name = "ckbIO6"
        Me.ckbIO6.Size = New System.Drawing.Size(74, 17)
        Me.ckbIO6.TabIndex = 78
        Me.ckbIO6.Text = "Enc.Index"
        Me.ckbIO6.UseVisualStyleBackColor = True
        '
        'nudIO5
        '
        Me.nudIO5.DecimalPlaces = 3
        Me.nudIO5.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.nudIO5.Location = New System.Drawing.Point(294, 24)
        Me.nudIO5.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudIO5.Name = "nudIO5"
        Me.nudIO5.Size = New System.Drawing.Size(62, 20)
        Me.nudIO5.TabIndex = 76
        Me.nudIO5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ckbIO1
        '
        Me.ckbIO1.AutoSize = True
        Me.ckbIO1.Location = New System.Drawing.Point(16, 60)
        Me.ckbIO1.Name = "ckbIO1"
        Me.ckbIO1.Size = New System.Drawing.Size(43, 17)
        Me.ckbIO1.TabIndex = 72
        Me.ckbIO1.Text = "IO1"
        Me.ckbIO1.UseVisualStyleBackColor = True
        '
        'ckbIO2
        '
        Me.ckbIO2.AutoSize = True
        Me.ckbIO2.Location = New System.Drawing.Point(16, 42)
        Me.ckbIO2.Name = "ckbIO2"
        Me.ckbIO2.Size = New System.Drawing.Size(43, 17)
        Me.ckbIO2.TabIndex = 73
        Me.ckbIO2.Text = "IO2"
        Me.ckbIO2.UseVisualStyleBackColor = True
        '
        'ckbIO3
        '
        Me.ckbIO3.AutoSize = True
        Me.ckbIO3.Location = New System.Drawing.Point(16, 24)
        Me.ckbIO3.Name = "ckbIO3"
        Me.ckbIO3.Size = New System.Drawing.Size(43, 17)
        Me.ckbIO3.TabIndex = 74
        Me.ckbIO3.Text = "IO3"
        Me.ckbIO3.UseVisualStyleBackColor = True
        '
        'ckbIO4
        '
        Me.ckbIO4.AutoSize = True
        Me.ckbIO4.Location = New System.Drawing.Point(16, 6)
        Me.ckbIO4.Name = "ckbIO4"
        Me.ckbIO4.Size = New System.Drawing.Size(43, 17)
        Me.ckbIO4.TabIndex = 75
        Me.ckbIO4.Text = "IO4"
        Me.ckbIO4.UseVisualStyleBackColor = True
        '
        'ckbIO10
        '
        Me.ckbIO10.AutoSize = True
        Me.ckbIO10.Location = New System.Drawing.Point(154, 42)
        Me.ckbIO10.Name = "ckbIO10"
        Me.ckbIO10.Size = New System.Drawing.Size(49, 17)
        Me.ckbIO10.TabIndex = 70
        Me.ckbIO10.Text = "IO10"
        Me.ckbIO10.UseVisualStyleBackColor = True
        '
        'ckbIO9
        '
        Me.ckbIO9.AutoSize = True
        Me.ckbIO9.Location = New System.Drawing.Point(154, 60)
        Me.ckbIO9.Name = "ckbIO9"
        Me.ckbIO9.Size = New System.Drawing.Size(43, 17)
        Me.ckbIO9.TabIndex = 69
        Me.ckbIO9.Text = "IO9"
        Me.ckbIO9.UseVisualStyleBackColor = True
        '
        'ckbIO11
        '
        Me.ckbIO11.AutoSize = True
        Me.ckbIO11.Location = New System.Drawing.Point(154, 24)
        Me.ckbIO11.Name = "ckbIO11"
        Me.ckbIO11.Size = New System.Drawing.Size(49, 17)
        Me.ckbIO11.TabIndex = 71
        Me.ckbIO11.Text = "IO11"
        Me.ckbIO11.UseVisualStyleBackColor = True
        '
        'gbProgram
        '
        Me.gbProgram.Controls.Add(Me.btnTripOnMainPwrLoss)
        Me.gbProgram.Controls.Add(Me.btnInpVar)
        Me.gbProgram.Controls.Add(Me.btnTripEnables)
        Me.gbProgram.Controls.Add(Me.btnHMT)
        Me.gbProgram.Controls.Add(Me.btnReadInfo)
        Me.gbProgram.Controls.Add(Me.btnPrint)
        Me.gbProgram.Controls.Add(Me.btnEnd)
        Me.gbProgram.Controls.Add(Me.btnCallIf)
        Me.gbProgram.Controls.Add(Me.btnDeclareVar)
        Me.gbProgram.Controls.Add(Me.btnSetVar)
        Me.gbProgram.Controls.Add(Me.btnHybridTrip)
        Me.gbProgram.Controls.Add(Me.btnHold)
        Me.gbProgram.Controls.Add(Me.btnTripOnCapture)
        Me.gbProgram.Controls.Add(Me.btnReturn)
        Me.gbProgram.Controls.Add(Me.btnTripOnTime)
        Me.gbProgram.Controls.Add(Me.btnCallSub)
        Me.gbProgram.Controls.Add(Me.btnPosTrip)
        Me.gbProgram.Controls.Add(Me.btnBranchIf)
        Me.gbProgram.Controls.Add(Me.btnInputTrip)
        Me.gbProgram.Controls.Add(Me.btnBranchTo)
        Me.gbProgram.Location = New System.Drawing.Point(453, 0)
        Me.gbProgram.Name = "gbProgram"
        Me.gbProgram.Size = New System.Drawing.Size(440, 167)
        Me.gbProgram.TabIndex = 25
        Me.gbProgram.TabStop = False
        Me.gbProgram.Text = "Program"
        '
        'btnTripOnMainPwrLoss
        '
        Me.btnTripOnMainPwrLoss.Location = New System.Drawing.Point(329, 108)
        Me.btnTripOnMainPwrLoss.Name = "btnTripOnMainPwrLoss"
        Me.btnTripOnMainPwrLoss.Size = New System.Drawing.Size(95, 23)
        Me.btnTripOnMainPwrLoss.TabIndex = 27
        Me.btnTripOnMainPwrLoss.Text = "Trip No MnPwr"
        Me.ToolTip1.SetToolTip(Me.btnTripOnMainPwrLoss, "Trip on loss of Main Power")
        Me.btnTripOnMainPwrLoss.UseVisualStyleBackColor = True
        '
        'btnInpVar
        '
        Me.btnInpVar.Location = New System.Drawing.Point(329, 78)
        Me.btnInpVar.Name = "btnInpVar"
        Me.btnInpVar.Size = New System.Drawing.Size(95, 23)
        Me.btnInpVar.TabIndex = 23
        Me.btnInpVar.Text = "Input to Variable"
        Me.btnInpVar.UseVisualStyleBackColor = True
        '
        'btnTripEnables
        '
        Me.btnTripEnables.Location = New System.Drawing.Point(329, 137)
        Me.btnTripEnables.Name = "btnTripEnables"
        Me.btnTripEnables.Size = New System.Drawing.Size(95, 23)
        Me.btnTripEnables.TabIndex = 22
        Me.btnTripEnables.Text = "Trip Enables"
        Me.btnTripEnables.UseVisualStyleBackColor = True
        '
        'btnHMT
        '
        Me.btnHMT.Location = New System.Drawing.Point(117, 137)
        Me.btnHMT.Name = "btnHMT"
        Me.btnHMT.Size = New System.Drawing.Size(95, 23)
        Me.btnHMT.TabIndex = 21
        Me.btnHMT.Text = "HMT"
        Me.btnHMT.UseVisualStyleBackColor = True
        '
        'btnReadInfo
        '
        Me.btnReadInfo.Location = New System.Drawing.Point(27, 137)
        Me.btnReadInfo.Name = "btnReadInfo"
        Me.btnReadInfo.Size = New System.Drawing.Size(62, 23)
        Me.btnReadInfo.TabIndex = 26
        Me.btnReadInfo.Text = "Read Info"
        Me.btnReadInfo.UseVisualStyleBackColor = True
        '
        'btnPrint
        '
        Me.btnPrint.Location = New System.Drawing.Point(117, 108)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(95, 23)
        Me.btnPrint.TabIndex = 20
        Me.btnPrint.Text = "Print"
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'btnEnd
        '
        Me.btnEnd.Location = New System.Drawing.Point(11, 78)
        Me.btnEnd.Name = "btnEnd"
        Me.btnEnd.Size = New System.Drawing.Size(95, 23)
        Me.btnEnd.TabIndex = 19
        Me.btnEnd.Text = "End"
        Me.btnEnd.UseVisualStyleBackColor = True
        '
        'btnCallIf
        '
        Me.btnCallIf.Location = New System.Drawing.Point(117, 48)
        Me.btnCallIf.Name = "btnCallIf"
        Me.btnCallIf.Size = New System.Drawing.Size(95, 23)
        Me.btnCallIf.TabIndex = 18
        Me.btnCallIf.Text = "Call Sub If"
        Me.btnCallIf.UseVisualStyleBackColor = True
        '
        'btnDeclareVar
        '
        Me.btnDeclareVar.Location = New System.Drawing.Point(329, 18)
        Me.btnDeclareVar.Name = "btnDeclareVar"
        Me.btnDeclareVar.Size = New System.Drawing.Size(95, 23)
        Me.btnDeclareVar.TabIndex = 17
        Me.btnDeclareVar.Text = "Declare Variable"
        Me.btnDeclareVar.UseVisualStyleBackColor = True
        '
        'btnSetVar
        '
        Me.btnSetVar.Location = New System.Drawing.Point(329, 48)
        Me.btnSetVar.Name = "btnSetVar"
        Me.btnSetVar.Size = New System.Drawing.Size(95, 23)
        Me.btnSetVar.TabIndex = 16
        Me.btnSetVar.Text = "Set Variable"
        Me.btnSetVar.UseVisualStyleBackColor = True
        '
        'btnHybridTrip
        '
        Me.btnHybridTrip.Location = New System.Drawing.Point(223, 137)
        Me.btnHybridTrip.Name = "btnHybridTrip"
        Me.btnHybridTrip.Size = New System.Drawing.Size(95, 23)
        Me.btnHybridTrip.TabIndex = 15
        Me.btnHybridTrip.Text = "HMT Trip"
        Me.btnHybridTrip.UseVisualStyleBackColor = True
        '
        'btnHold
        '
        Me.btnHold.Location = New System.Drawing.Point(11, 108)
        Me.btnHold.Name = "btnHold"
        Me.btnHold.Size = New System.Drawing.Size(95, 23)
        Me.btnHold.TabIndex = 14
        Me.btnHold.Text = "Hold"
        Me.btnHold.UseVisualStyleBackColor = True
        '
        'btnTripOnCapture
        '
        Me.btnTripOnCapture.Location = New System.Drawing.Point(223, 108)
        Me.btnTripOnCapture.Name = "btnTripOnCapture"
        Me.btnTripOnCapture.Size = New System.Drawing.Size(95, 23)
        Me.btnTripOnCapture.TabIndex = 13
        Me.btnTripOnCapture.Text = "Trip On Capture"
        Me.btnTripOnCapture.UseVisualStyleBackColor = True
        '
        'btnReturn
        '
        Me.btnReturn.Location = New System.Drawing.Point(117, 78)
        Me.btnReturn.Name = "btnReturn"
        Me.btnReturn.Size = New System.Drawing.Size(95, 23)
        Me.btnReturn.TabIndex = 12
        Me.btnReturn.Text = "Return"
        Me.btnReturn.UseVisualStyleBackColor = True
        '
        'btnTripOnTime
        '
        Me.btnTripOnTime.Location = New System.Drawing.Point(223, 78)
        Me.btnTripOnTime.Name = "btnTripOnTime"
        Me.btnTripOnTime.Size = New System.Drawing.Size(95, 23)
        Me.btnTripOnTime.TabIndex = 11
        Me.btnTripOnTime.Text = "Trip On Time"
        Me.btnTripOnTime.UseVisualStyleBackColor = True
        '
        'btnCallSub
        '
        Me.btnCallSub.Location = New System.Drawing.Point(117, 18)
        Me.btnCallSub.Name = "btnCallSub"
        Me.btnCallSub.Size = New System.Drawing.Size(95, 23)
        Me.btnCallSub.TabIndex = 10
        Me.btnCallSub.Text = "Call Sub"
        Me.btnCallSub.UseVisualStyleBackColor = True
        '
        'btnPosTrip
        '
        Me.btnPosTrip.Location = New System.Drawing.Point(223, 48)
        Me.btnPosTrip.Name = "btnPosTrip"
        Me.btnPosTrip.Size = New System.Drawing.Size(95, 23)
        Me.btnPosTrip.TabIndex = 9
        Me.btnPosTrip.Text = "Position Trip"
        Me.btnPosTrip.UseVisualStyleBackColor = True
        '
        'btnBranchIf
        '
        Me.btnBranchIf.Location = New System.Drawing.Point(11, 48)
        Me.btnBranchIf.Name = "btnBranchIf"
        Me.btnBranchIf.Size = New System.Drawing.Size(95, 23)
        Me.btnBranchIf.TabIndex = 8
        Me.btnBranchIf.Text = "Branch If"
        Me.btnBranchIf.UseVisualStyleBackColor = True
        '
        'btnInputTrip
        '
        Me.btnInputTrip.Location = New System.Drawing.Point(223, 18)
        Me.btnInputTrip.Name = "btnInputTrip"
        Me.btnInputTrip.Size = New System.Drawing.Size(95, 23)
        Me.btnInputTrip.TabIndex = 7
        Me.btnInputTrip.Text = "Input Trip"
        Me.btnInputTrip.UseVisualStyleBackColor = True
        '
        'btnBranchTo
        '
        Me.btnBranchTo.Location = New System.Drawing.Point(11, 18)
        Me.btnBranchTo.Name = "btnBranchTo"
        Me.btnBranchTo.Size = New System.Drawing.Size(95, 23)
        Me.btnBranchTo.TabIndex = 6
        Me.btnBranchTo.Text = "Branch To"
        Me.btnBranchTo.UseVisualStyleBackColor = True
        '
        'gbIO
        '
        Me.gbIO.Controls.Add(Me.btnAttenOut)
        Me.gbIO.Controls.Add(Me.btnConfigAnalog)
        Me.gbIO.Controls.Add(Me.btnConfigOputputs)
        Me.gbIO.Controls.Add(Me.btnSetOutputs)
        Me.gbIO.Controls.Add(Me.btnConfigInputs)
        Me.gbIO.Location = New System.Drawing.Point(321, 0)
        Me.gbIO.Name = "gbIO"
        Me.gbIO.Size = New System.Drawing.Size(121, 166)
        Me.gbIO.TabIndex = 24
        Me.gbIO.TabStop = False
        Me.gbIO.Text = "I/O"
        '
        'btnAttenOut
        '
        Me.btnAttenOut.Location = New System.Drawing.Point(13, 137)
        Me.btnAttenOut.Name = "btnAttenOut"
        Me.btnAttenOut.Size = New System.Drawing.Size(95, 23)
        Me.btnAttenOut.TabIndex = 19
        Me.btnAttenOut.Text = "Attention Out"
        Me.btnAttenOut.UseVisualStyleBackColor = True
        '
        'btnConfigAnalog
        '
        Me.btnConfigAnalog.Location = New System.Drawing.Point(13, 78)
        Me.btnConfigAnalog.Name = "btnConfigAnalog"
        Me.btnConfigAnalog.Size = New System.Drawing.Size(95, 23)
        Me.btnConfigAnalog.TabIndex = 18
        Me.btnConfigAnalog.Text = "Config. Analog"
        Me.btnConfigAnalog.UseVisualStyleBackColor = True
        '
        'btnConfigOputputs
        '
        Me.btnConfigOputputs.Location = New System.Drawing.Point(13, 48)
        Me.btnConfigOputputs.Name = "btnConfigOputputs"
        Me.btnConfigOputputs.Size = New System.Drawing.Size(95, 23)
        Me.btnConfigOputputs.TabIndex = 4
        Me.btnConfigOputputs.Text = "Config. Output"
        Me.btnConfigOputputs.UseVisualStyleBackColor = True
        '
        'btnSetOutputs
        '
        Me.btnSetOutputs.Location = New System.Drawing.Point(13, 108)
        Me.btnSetOutputs.Name = "btnSetOutputs"
        Me.btnSetOutputs.Size = New System.Drawing.Size(95, 23)
        Me.btnSetOutputs.TabIndex = 3
        Me.btnSetOutputs.Text = "Set Outputs"
        Me.btnSetOutputs.UseVisualStyleBackColor = True
        '
        'btnConfigInputs
        '
        Me.btnConfigInputs.Location = New System.Drawing.Point(13, 18)
        Me.btnConfigInputs.Name = "btnConfigInputs"
        Me.btnConfigInputs.Size = New System.Drawing.Size(95, 23)
        Me.btnConfigInputs.TabIndex = 2
        Me.btnConfigInputs.Text = "Config. Input"
        Me.btnConfigInputs.UseVisualStyleBackColor = True
        '
        'gbMotion
        '
        Me.gbMotion.Controls.Add(Me.btnEncoder)
        Me.gbMotion.Controls.Add(Me.btnHoming)
        Me.gbMotion.Controls.Add(Me.btnSetPosition)
        Me.gbMotion.Controls.Add(Me.btnSlew)
        Me.gbMotion.Controls.Add(Me.btnMovToPos)
        Me.gbMotion.Location = New System.Drawing.Point(163, 0)
        Me.gbMotion.Name = "gbMotion"
        Me.gbMotion.Size = New System.Drawing.Size(147, 167)
        Me.gbMotion.TabIndex = 23
        Me.gbMotion.TabStop = False
        Me.gbMotion.Text = "Motion"
        '
        'btnEncoder
        '
        Me.btnEncoder.Location = New System.Drawing.Point(13, 137)
        Me.btnEncoder.Name = "btnEncoder"
        Me.btnEncoder.Size = New System.Drawing.Size(120, 23)
        Me.btnEncoder.TabIndex = 23
        Me.btnEncoder.Text = "Encoder"
        Me.btnEncoder.UseVisualStyleBackColor = True
        '
        'btnHoming
        '
        Me.btnHoming.Location = New System.Drawing.Point(13, 108)
        Me.btnHoming.Name = "btnHoming"
        Me.btnHoming.Size = New System.Drawing.Size(120, 23)
        Me.btnHoming.TabIndex = 4
        Me.btnHoming.Text = "Homing"
        Me.btnHoming.UseVisualStyleBackColor = True
        '
        'btnSetPosition
        '
        Me.btnSetPosition.Location = New System.Drawing.Point(14, 78)
        Me.btnSetPosition.Name = "btnSetPosition"
        Me.btnSetPosition.Size = New System.Drawing.Size(120, 23)
        Me.btnSetPosition.TabIndex = 3
        Me.btnSetPosition.Text = "Set Position Counter"
        Me.btnSetPosition.UseVisualStyleBackColor = True
        '
        'btnSlew
        '
        Me.btnSlew.Location = New System.Drawing.Point(14, 48)
        Me.btnSlew.Name = "btnSlew"
        Me.btnSlew.Size = New System.Drawing.Size(120, 23)
        Me.btnSlew.TabIndex = 2
        Me.btnSlew.Text = "Slew at Velocity"
        Me.btnSlew.UseVisualStyleBackColor = True
        '
        'btnMovToPos
        '
        Me.btnMovToPos.Location = New System.Drawing.Point(14, 18)
        Me.btnMovToPos.Name = "btnMovToPos"
        Me.btnMovToPos.Size = New System.Drawing.Size(120, 23)
        Me.btnMovToPos.TabIndex = 1
        Me.btnMovToPos.Text = "Move to Position"
        Me.btnMovToPos.UseVisualStyleBackColor = True
        '
        'gbGlobal
        '
        Me.gbGlobal.Controls.Add(Me.btnUserVariables)
        Me.gbGlobal.Controls.Add(Me.btnGlobal_IO)
        Me.gbGlobal.Controls.Add(Me.btnMotionVariables)
        Me.gbGlobal.Location = New System.Drawing.Point(10, 0)
        Me.gbGlobal.Name = "gbGlobal"
        Me.gbGlobal.Size = New System.Drawing.Size(142, 108)
        Me.gbGlobal.TabIndex = 22
        Me.gbGlobal.TabStop = False
        Me.gbGlobal.Text = "Global"
        '
        'btnUserVariables
        '
        Me.btnUserVariables.Location = New System.Drawing.Point(11, 78)
        Me.btnUserVariables.Name = "btnUserVariables"
        Me.btnUserVariables.Size = New System.Drawing.Size(120, 23)
        Me.btnUserVariables.TabIndex = 2
        Me.btnUserVariables.Text = "User Variables"
        Me.btnUserVariables.UseVisualStyleBackColor = True
        '
        'btnGlobal_IO
        '
        Me.btnGlobal_IO.Location = New System.Drawing.Point(11, 48)
        Me.btnGlobal_IO.Name = "btnGlobal_IO"
        Me.btnGlobal_IO.Size = New System.Drawing.Size(120, 23)
        Me.btnGlobal_IO.TabIndex = 1
        Me.btnGlobal_IO.Text = "I/O"
        Me.btnGlobal_IO.UseVisualStyleBackColor = True
        '
        'btnMotionVariables
        '
        Me.btnMotionVariables.Location = New System.Drawing.Point(12, 18)
        Me.btnMotionVariables.Name = "btnMotionVariables"
        Me.btnMotionVariables.Size = New System.Drawing.Size(120, 23)
        Me.btnMotionVariables.TabIndex = 0
        Me.btnMotionVariables.Text = "Motion Variables"
        Me.btnMotionVariables.UseVisualStyleBackColor = True
        '
        'mnuGeneral
        '
        Me.mnuGeneral.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuGen_Cut, Me.mnuGen_Copy, Me.mnuGen_Paste, Me.mnuGen_Delete})
        Me.mnuGeneral.Name = "mnuGeneral"
        Me.mnuGeneral.Size = New System.Drawing.Size(106, 92)
        '
        'mnuGen_Cut
        '
        Me.mnuGen_Cut.Name = "mnuGen_Cut"
        Me.mnuGen_Cut.Size = New System.Drawing.Size(105, 22)
        Me.mnuGen_Cut.Text = "Cut"
        '
        'mnuGen_Copy
        '
        Me.mnuGen_Copy.Name = "mnuGen_Copy"
        Me.mnuGen_Copy.Size = New System.Drawing.Size(105, 22)
        Me.mnuGen_Copy.Text = "Copy"
        '
        'mnuGen_Paste
        '
        Me.mnuGen_Paste.Name = "mnuGen_Paste"
        Me.mnuGen_Paste.Size = New System.Drawing.Size(105, 22)
        Me.mnuGen_Paste.Text = "Paste"
        '
        'mnuGen_Delete
        '
        Me.mnuGen_Delete.Name = "mnuGen_Delete"
        Me.mnuGen_Delete.Size = New System.Drawing.Size(105, 22)
        Me.mnuGen_Delete.Text = "Delete"
        '
        'mnuTab
        '
        Me.mnuTab.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.closetab, Me.copy_close_sep, Me.copytab})
        Me.mnuTab.Name = "mnuTab"
        Me.mnuTab.ShowImageMargin = False
        Me.mnuTab.Size = New System.Drawing.Size(97, 54)
        '
        'closetab
        '
        Me.closetab.Name = "closetab"
        Me.closetab.Size = New System.Drawing.Size(96, 22)
        Me.closetab.Text = "Close Tab"
        '
        'copy_close_sep
        '
        Me.copy_close_sep.Name = "copy_close_sep"
        Me.copy_close_sep.Size = New System.Drawing.Size(93, 6)
        '
        'copytab
        '
        Me.copytab.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuUseDefaults, Me.mnuUseCurrent})
        Me.copytab.Name = "copytab"
        Me.copytab.Size = New System.Drawing.Size(96, 22)
        Me.copytab.Text = "Copy Tab"
        '
        'mnuUseDefaults
        '
        Me.mnuUseDefaults.Name = "mnuUseDefaults"
        Me.mnuUseDefaults.Size = New System.Drawing.Size(174, 22)
        Me.mnuUseDefaults.Text = "Use Default Settings"
        '
        'mnuUseCurrent
        '
        Me.mnuUseCurrent.Name = "mnuUseCurrent"
        Me.mnuUseCurrent.Size = New System.Drawing.Size(174, 22)
        Me.mnuUseCurrent.Text = "Use Current Settings"
        '
        'MotionTmr
        '
        Me.MotionTmr.Interval = 1
        '
        'MSecTmr
        '
        Me.MSecTmr.Interval = 1
        '
        'ToolTip1
        '
        Me.ToolTip1.ShowAlways = True
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(149, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.Panel2.Location = New System.Drawing.Point(1, 49)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(898, 22)
        Me.Panel2.TabIndex = 8
        '
        'frmCyriRioProgrammer
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(901, 743)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.tsCyriRioPgmmr)
        Me.Controls.Add(Me.ssCyriRioProgrammer)
        Me.Controls.Add(Me.mnuCyriRioPgmmr)
        Me.Controls.Add(Me.ToolStripContainer1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.mnuCyriRioPgmmr
        Me.MinimumSize = New System.Drawing.Size(200, 200)
        Me.Name = "frmCyriRioProgrammer"
        Me.Opacity = 0R
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Motion Control Programmer"
        Me.ToolStripContainer1.ResumeLayout(False)
        Me.ToolStripContainer1.PerformLayout()
        Me.ssCyriRioProgrammer.ResumeLayout(False)
        Me.ssCyriRioProgrammer.PerformLayout()
        Me.mnuCyriRioPgmmr.ResumeLayout(False)
        Me.mnuCyriRioPgmmr.PerformLayout()
        Me.tsCyriRioPgmmr.ResumeLayout(False)
        Me.tsCyriRioPgmmr.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.pnlTab.ResumeLayout(False)
        Me.pnlTab.PerformLayout()
        Me.tsProgramControl.ResumeLayout(False)
        Me.tsProgramControl.PerformLayout()
        Me.gbProgramControl.ResumeLayout(False)
        Me.gbProgramControl.PerformLayout()
        Me.pnlPgmDisplay.ResumeLayout(False)
        Me.pnlPgmDisplay.PerformLayout()
        Me.mnuVelocity.ResumeLayout(False)
        Me.mnuPosition.ResumeLayout(False)
        Me.gbxPrintConsole.ResumeLayout(False)
        Me.gbxPrintConsole.PerformLayout()
        Me.mnuPrtConsole.ResumeLayout(False)
        Me.gbxWatchList.ResumeLayout(False)
        Me.mnuWatchList.ResumeLayout(False)
        Me.pnlGraph.ResumeLayout(False)
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlIO.ResumeLayout(False)
        Me.pnlIO.PerformLayout()
        CType(Me.nudAnalogIn, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlASMD_IO.ResumeLayout(False)
        Me.pnlASMD_IO.PerformLayout()
        CType(Me.nudIO5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbProgram.ResumeLayout(False)
        Me.gbIO.ResumeLayout(False)
        Me.gbMotion.ResumeLayout(False)
        Me.gbGlobal.ResumeLayout(False)
        Me.mnuGeneral.ResumeLayout(False)
        Me.mnuTab.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
