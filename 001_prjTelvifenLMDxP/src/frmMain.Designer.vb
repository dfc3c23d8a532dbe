Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.tooltip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.tDelay = New System.Windows.Forms.Timer(Me.components)
        Me.tmrHeartBeat = New System.Windows.Forms.Timer(Me.components)
        Me.tUsageTimer = New System.Windows.Forms.Timer(Me.components)
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.ofdOpenUpgrade = New System.Windows.Forms.OpenFileDialog()
        Me.ofdOpenApp = New System.Windows.Forms.OpenFileDialog()
        Me.sfdSaveFile = New System.Windows.Forms.SaveFileDialog()
        Me.tabMain = New System.Windows.Forms.TabControl()
        Me.tbgAccuStep = New System.Windows.Forms.TabPage()
        Me.TabAccuStep = New System.Windows.Forms.TabControl()
        Me.TabAccuSETUP = New System.Windows.Forms.TabPage()
        Me.fraHMT = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.nupdnAS = New System.Windows.Forms.NumericUpDown()
        Me.txtAS = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.nupdnEL = New System.Windows.Forms.NumericUpDown()
        Me.txtEL = New System.Windows.Forms.TextBox()
        Me.fraCAL = New System.Windows.Forms.GroupBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.nupdnCA = New System.Windows.Forms.NumericUpDown()
        Me.txtCA = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.nupdnCA2 = New System.Windows.Forms.NumericUpDown()
        Me.txtCA2 = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.nupdnCT = New System.Windows.Forms.NumericUpDown()
        Me.txtCT = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.nupdnCC = New System.Windows.Forms.NumericUpDown()
        Me.txtCC = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.nupdnCB = New System.Windows.Forms.NumericUpDown()
        Me.txtCB = New System.Windows.Forms.TextBox()
        Me.cmdSC1 = New System.Windows.Forms.Button()
        Me.cmdSC0 = New System.Windows.Forms.Button()
        Me.cmdCF = New System.Windows.Forms.Button()
        Me.lblCF = New System.Windows.Forms.Label()
        Me.TabAccuOperation = New System.Windows.Forms.TabPage()
        Me.lblSS = New System.Windows.Forms.Label()
        Me.nupdnSS = New System.Windows.Forms.NumericUpDown()
        Me.txtSS = New System.Windows.Forms.TextBox()
        Me.lblMU = New System.Windows.Forms.Label()
        Me.nupdnMU = New System.Windows.Forms.NumericUpDown()
        Me.txtMU = New System.Windows.Forms.TextBox()
        Me.chkMU = New System.Windows.Forms.CheckBox()
        Me.lblMF = New System.Windows.Forms.Label()
        Me.nupdnMF = New System.Windows.Forms.NumericUpDown()
        Me.txtMF = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.nupdnLT = New System.Windows.Forms.NumericUpDown()
        Me.txtLT = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.nupdnLD = New System.Windows.Forms.NumericUpDown()
        Me.txtLD = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.nupdnLG = New System.Windows.Forms.NumericUpDown()
        Me.txtLG = New System.Windows.Forms.TextBox()
        Me.lblVF = New System.Windows.Forms.Label()
        Me.nupdnVF = New System.Windows.Forms.NumericUpDown()
        Me.txtVF = New System.Windows.Forms.TextBox()
        Me.lblLL = New System.Windows.Forms.Label()
        Me.txtLL = New System.Windows.Forms.TextBox()
        Me.lblLR = New System.Windows.Forms.Label()
        Me.txtLR = New System.Windows.Forms.TextBox()
        Me.fraTorque = New System.Windows.Forms.GroupBox()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.nupdnTQ = New System.Windows.Forms.NumericUpDown()
        Me.txtTQ = New System.Windows.Forms.TextBox()
        Me.lblT = New System.Windows.Forms.Label()
        Me.txtT = New System.Windows.Forms.TextBox()
        Me.fraST = New System.Windows.Forms.GroupBox()
        Me.chkST1 = New System.Windows.Forms.CheckBox()
        Me.chkST2 = New System.Windows.Forms.CheckBox()
        Me.chkST4 = New System.Windows.Forms.CheckBox()
        Me.chkST8 = New System.Windows.Forms.CheckBox()
        Me.chkST16 = New System.Windows.Forms.CheckBox()
        Me.chkST32 = New System.Windows.Forms.CheckBox()
        Me.chkST64 = New System.Windows.Forms.CheckBox()
        Me.chkST128 = New System.Windows.Forms.CheckBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtST = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.tbgComm = New System.Windows.Forms.TabPage()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.nupdnEM = New System.Windows.Forms.NumericUpDown()
        Me.txtEM = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.nupdnBD = New System.Windows.Forms.NumericUpDown()
        Me.txtBD = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtDN = New System.Windows.Forms.TextBox()
        Me.fraES = New System.Windows.Forms.GroupBox()
        Me.radES0 = New System.Windows.Forms.RadioButton()
        Me.radES1 = New System.Windows.Forms.RadioButton()
        Me.radES2 = New System.Windows.Forms.RadioButton()
        Me.radES3 = New System.Windows.Forms.RadioButton()
        Me.fraQD = New System.Windows.Forms.GroupBox()
        Me.radQDdis = New System.Windows.Forms.RadioButton()
        Me.radQDenb = New System.Windows.Forms.RadioButton()
        Me.fraPY = New System.Windows.Forms.GroupBox()
        Me.radPYdis = New System.Windows.Forms.RadioButton()
        Me.radPYenb = New System.Windows.Forms.RadioButton()
        Me.fraDG = New System.Windows.Forms.GroupBox()
        Me.radDGenb = New System.Windows.Forms.RadioButton()
        Me.radDGdis = New System.Windows.Forms.RadioButton()
        Me.fraCheckSum = New System.Windows.Forms.GroupBox()
        Me.radCKoff = New System.Windows.Forms.RadioButton()
        Me.radCK1 = New System.Windows.Forms.RadioButton()
        Me.radCK2 = New System.Windows.Forms.RadioButton()
        Me.fraContC = New System.Windows.Forms.GroupBox()
        Me.radCntCdis = New System.Windows.Forms.RadioButton()
        Me.radCntCenb = New System.Windows.Forms.RadioButton()
        Me.radCntCaddy = New System.Windows.Forms.RadioButton()
        Me.tbgIO = New System.Windows.Forms.TabPage()
        Me.TabConfigIO = New System.Windows.Forms.TabControl()
        Me.tpgInputs = New System.Windows.Forms.TabPage()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtI1 = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.txtI2 = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.txtI3 = New System.Windows.Forms.TextBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.txtI4 = New System.Windows.Forms.TextBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.txtI5 = New System.Windows.Forms.TextBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.txtI6 = New System.Windows.Forms.TextBox()
        Me.tpgOutputs = New System.Windows.Forms.TabPage()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.txtO1 = New System.Windows.Forms.TextBox()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.txtO2 = New System.Windows.Forms.TextBox()
        Me.lblWT = New System.Windows.Forms.Label()
        Me.nupdnWT = New System.Windows.Forms.NumericUpDown()
        Me.txtWT = New System.Windows.Forms.TextBox()
        Me.lblC1 = New System.Windows.Forms.Label()
        Me.txtC1 = New System.Windows.Forms.TextBox()
        Me.lblC2 = New System.Windows.Forms.Label()
        Me.txtC2 = New System.Windows.Forms.TextBox()
        Me.fraAO = New System.Windows.Forms.GroupBox()
        Me.TabAO = New System.Windows.Forms.TabControl()
        Me.TabAObyte0 = New System.Windows.Forms.TabPage()
        Me.chkAO1 = New System.Windows.Forms.CheckBox()
        Me.chkAO2 = New System.Windows.Forms.CheckBox()
        Me.chkAO4 = New System.Windows.Forms.CheckBox()
        Me.chkAO8 = New System.Windows.Forms.CheckBox()
        Me.chkAO16 = New System.Windows.Forms.CheckBox()
        Me.chkAO32 = New System.Windows.Forms.CheckBox()
        Me.chkAO64 = New System.Windows.Forms.CheckBox()
        Me.chkAO128 = New System.Windows.Forms.CheckBox()
        Me.TabAObyte1 = New System.Windows.Forms.TabPage()
        Me.chkAO256 = New System.Windows.Forms.CheckBox()
        Me.chkAO512 = New System.Windows.Forms.CheckBox()
        Me.chkAO1024 = New System.Windows.Forms.CheckBox()
        Me.chkAO2048 = New System.Windows.Forms.CheckBox()
        Me.chkAO4096 = New System.Windows.Forms.CheckBox()
        Me.chkAO8192 = New System.Windows.Forms.CheckBox()
        Me.chkAO16384 = New System.Windows.Forms.CheckBox()
        Me.fraCI = New System.Windows.Forms.GroupBox()
        Me.chkCI1 = New System.Windows.Forms.CheckBox()
        Me.chkCI2 = New System.Windows.Forms.CheckBox()
        Me.fraIA = New System.Windows.Forms.GroupBox()
        Me.chkIA = New System.Windows.Forms.CheckBox()
        Me.fraCM = New System.Windows.Forms.GroupBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.nupdnFM = New System.Windows.Forms.NumericUpDown()
        Me.txtFM = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.nupdnFE = New System.Windows.Forms.NumericUpDown()
        Me.txtFE = New System.Windows.Forms.TextBox()
        Me.lblEA = New System.Windows.Forms.Label()
        Me.nupdnEA = New System.Windows.Forms.NumericUpDown()
        Me.txtEA = New System.Windows.Forms.TextBox()
        Me.lblCW = New System.Windows.Forms.Label()
        Me.nupdnCW = New System.Windows.Forms.NumericUpDown()
        Me.txtCW = New System.Windows.Forms.TextBox()
        Me.lblSP = New System.Windows.Forms.Label()
        Me.nupdnSP = New System.Windows.Forms.NumericUpDown()
        Me.txtSP = New System.Windows.Forms.TextBox()
        Me.lblID = New System.Windows.Forms.Label()
        Me.nupdnID = New System.Windows.Forms.NumericUpDown()
        Me.txtID = New System.Windows.Forms.TextBox()
        Me.lblDD = New System.Windows.Forms.Label()
        Me.nupdnDD = New System.Windows.Forms.NumericUpDown()
        Me.txtDD = New System.Windows.Forms.TextBox()
        Me.lblSD = New System.Windows.Forms.Label()
        Me.nupdnSD = New System.Windows.Forms.NumericUpDown()
        Me.txtSD = New System.Windows.Forms.TextBox()
        Me.lblCM = New System.Windows.Forms.Label()
        Me.nupdnCM = New System.Windows.Forms.NumericUpDown()
        Me.txtCM = New System.Windows.Forms.TextBox()
        Me.tbgMotion = New System.Windows.Forms.TabPage()
        Me.TabMotion = New System.Windows.Forms.TabControl()
        Me.tpgMotion1 = New System.Windows.Forms.TabPage()
        Me.fraHCDT = New System.Windows.Forms.GroupBox()
        Me.lblMT = New System.Windows.Forms.Label()
        Me.nupdnMT = New System.Windows.Forms.NumericUpDown()
        Me.txtMT = New System.Windows.Forms.TextBox()
        Me.lblHT = New System.Windows.Forms.Label()
        Me.nupdnHT = New System.Windows.Forms.NumericUpDown()
        Me.txtHT = New System.Windows.Forms.TextBox()
        Me.fraRCHC = New System.Windows.Forms.GroupBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.nupdnMSEL = New System.Windows.Forms.NumericUpDown()
        Me.txtMSEL = New System.Windows.Forms.TextBox()
        Me.lblHC = New System.Windows.Forms.Label()
        Me.nupdnHC = New System.Windows.Forms.NumericUpDown()
        Me.txtHC = New System.Windows.Forms.TextBox()
        Me.lblRC = New System.Windows.Forms.Label()
        Me.nupdnRC = New System.Windows.Forms.NumericUpDown()
        Me.txtRC = New System.Windows.Forms.TextBox()
        Me.fraDE = New System.Windows.Forms.GroupBox()
        Me.radDEenb = New System.Windows.Forms.RadioButton()
        Me.radDEdis = New System.Windows.Forms.RadioButton()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtDE = New System.Windows.Forms.TextBox()
        Me.tpgMotion2 = New System.Windows.Forms.TabPage()
        Me.fraAccDecl = New System.Windows.Forms.GroupBox()
        Me.lblSL = New System.Windows.Forms.Label()
        Me.txtSL = New System.Windows.Forms.TextBox()
        Me.cmdSL = New System.Windows.Forms.Button()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.nupdnA = New System.Windows.Forms.NumericUpDown()
        Me.txtA = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.nupdnD = New System.Windows.Forms.NumericUpDown()
        Me.txtD = New System.Windows.Forms.TextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.nupdnVI = New System.Windows.Forms.NumericUpDown()
        Me.txtVI = New System.Windows.Forms.TextBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.nupdnVM = New System.Windows.Forms.NumericUpDown()
        Me.txtVM = New System.Windows.Forms.TextBox()
        Me.fraMotionFlags = New System.Windows.Forms.GroupBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.txtV = New System.Windows.Forms.TextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.txtVC = New System.Windows.Forms.TextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.txtMV = New System.Windows.Forms.TextBox()
        Me.fraVEL = New System.Windows.Forms.GroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.tpgMotion3 = New System.Windows.Forms.TabPage()
        Me.fraAnaCts = New System.Windows.Forms.GroupBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.nupdnAF = New System.Windows.Forms.NumericUpDown()
        Me.txtAF = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.nupdnAC = New System.Windows.Forms.NumericUpDown()
        Me.txtAC = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.nupdnAD = New System.Windows.Forms.NumericUpDown()
        Me.txtAD = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.nupdnAA = New System.Windows.Forms.NumericUpDown()
        Me.txtAA = New System.Windows.Forms.TextBox()
        Me.fraAI = New System.Windows.Forms.GroupBox()
        Me.txtAI = New System.Windows.Forms.TextBox()
        Me.fraAM = New System.Windows.Forms.GroupBox()
        Me.radAM0 = New System.Windows.Forms.RadioButton()
        Me.radAM1 = New System.Windows.Forms.RadioButton()
        Me.radAM2 = New System.Windows.Forms.RadioButton()
        Me.radAM3 = New System.Windows.Forms.RadioButton()
        Me.tbgDeviceID = New System.Windows.Forms.TabPage()
        Me.fraDevID = New System.Windows.Forms.GroupBox()
        Me.lblPN = New System.Windows.Forms.Label()
        Me.txtPartno = New System.Windows.Forms.TextBox()
        Me.lblSN = New System.Windows.Forms.Label()
        Me.txtSerNo = New System.Windows.Forms.TextBox()
        Me.lblFWVer = New System.Windows.Forms.Label()
        Me.txtFWVer = New System.Windows.Forms.TextBox()
        Me.lblHWVer = New System.Windows.Forms.Label()
        Me.txtHWVer = New System.Windows.Forms.TextBox()
        Me.lblBTver = New System.Windows.Forms.Label()
        Me.txtBTver = New System.Windows.Forms.TextBox()
        Me.fraConfig1 = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtBV = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.nupdnFX = New System.Windows.Forms.NumericUpDown()
        Me.txtFX = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtAV = New System.Windows.Forms.TextBox()
        Me.fraPW = New System.Windows.Forms.GroupBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtPWM1 = New System.Windows.Forms.TextBox()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.txtPWM2 = New System.Windows.Forms.TextBox()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.txtPWM3 = New System.Windows.Forms.TextBox()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.txtPWM4 = New System.Windows.Forms.TextBox()
        Me.fraRestore = New System.Windows.Forms.GroupBox()
        Me.radRestoDef = New System.Windows.Forms.RadioButton()
        Me.radRestoPrev = New System.Windows.Forms.RadioButton()
        Me.cmdRestore = New System.Windows.Forms.Button()
        Me.txtDefaults = New System.Windows.Forms.RichTextBox()
        Me.tbgFactory = New System.Windows.Forms.TabPage()
        Me.fraPWMft = New System.Windows.Forms.GroupBox()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.txtMSKft = New System.Windows.Forms.TextBox()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.txtPERft = New System.Windows.Forms.TextBox()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.txtFRQft = New System.Windows.Forms.TextBox()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.txtCTLft = New System.Windows.Forms.TextBox()
        Me.fraENCft = New System.Windows.Forms.GroupBox()
        Me.txtENClineFT = New System.Windows.Forms.TextBox()
        Me.fraSNft = New System.Windows.Forms.GroupBox()
        Me.txtSNft = New System.Windows.Forms.TextBox()
        Me.fraPNft = New System.Windows.Forms.GroupBox()
        Me.txtPNft = New System.Windows.Forms.TextBox()
        Me.fraOptionSet = New System.Windows.Forms.GroupBox()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.txtOpt1 = New System.Windows.Forms.TextBox()
        Me.txtOpt2 = New System.Windows.Forms.TextBox()
        Me.txtOpt3 = New System.Windows.Forms.TextBox()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.txtUnlock = New System.Windows.Forms.TextBox()
        Me.cmdUnLock = New System.Windows.Forms.Button()
        Me.fraBasic = New System.Windows.Forms.GroupBox()
        Me.lblHTb = New System.Windows.Forms.Label()
        Me.nupdnHTb = New System.Windows.Forms.NumericUpDown()
        Me.txtHTb = New System.Windows.Forms.TextBox()
        Me.lblHCb = New System.Windows.Forms.Label()
        Me.nupdnHCb = New System.Windows.Forms.NumericUpDown()
        Me.txtHCb = New System.Windows.Forms.TextBox()
        Me.lblRCb = New System.Windows.Forms.Label()
        Me.nupdnRCb = New System.Windows.Forms.NumericUpDown()
        Me.txtRCb = New System.Windows.Forms.TextBox()
        Me.lblMSELb = New System.Windows.Forms.Label()
        Me.nupdnMSELb = New System.Windows.Forms.NumericUpDown()
        Me.txtMSELb = New System.Windows.Forms.TextBox()
        Me.lblEAb = New System.Windows.Forms.Label()
        Me.nupdnEAb = New System.Windows.Forms.NumericUpDown()
        Me.txtEAb = New System.Windows.Forms.TextBox()
        Me.lblFMb = New System.Windows.Forms.Label()
        Me.nupdnFMb = New System.Windows.Forms.NumericUpDown()
        Me.txtFMb = New System.Windows.Forms.TextBox()
        Me.lblCMb = New System.Windows.Forms.Label()
        Me.nupdnCMb = New System.Windows.Forms.NumericUpDown()
        Me.txtCMb = New System.Windows.Forms.TextBox()
        Me.lblFEb = New System.Windows.Forms.Label()
        Me.nupdnFEb = New System.Windows.Forms.NumericUpDown()
        Me.txtFEb = New System.Windows.Forms.TextBox()
        Me.fraCIb = New System.Windows.Forms.GroupBox()
        Me.chkCI1b = New System.Windows.Forms.CheckBox()
        Me.chkCI2b = New System.Windows.Forms.CheckBox()
        Me.cmdFDb = New System.Windows.Forms.Button()
        Me.fraDevIDb = New System.Windows.Forms.GroupBox()
        Me.lblPNb = New System.Windows.Forms.Label()
        Me.txtPartnoB = New System.Windows.Forms.TextBox()
        Me.lblSNb = New System.Windows.Forms.Label()
        Me.txtSerNoB = New System.Windows.Forms.TextBox()
        Me.lblFWVerB = New System.Windows.Forms.Label()
        Me.txtFWVerB = New System.Windows.Forms.TextBox()
        Me.lblHWVerB = New System.Windows.Forms.Label()
        Me.txtHWVerB = New System.Windows.Forms.TextBox()
        Me.fraError = New System.Windows.Forms.GroupBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.txtER = New System.Windows.Forms.TextBox()
        Me.cmdERreset = New System.Windows.Forms.Button()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtIT = New System.Windows.Forms.TextBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.txtIT2 = New System.Windows.Forms.TextBox()
        Me.lblSupply = New System.Windows.Forms.Label()
        Me.txtVT = New System.Windows.Forms.TextBox()
        Me.fraMain = New System.Windows.Forms.GroupBox()
        Me.cboPort = New System.Windows.Forms.ComboBox()
        Me.cmdFindCom = New System.Windows.Forms.Button()
        Me.zzzlblDebug = New System.Windows.Forms.Button()
        Me.cmdRecall = New System.Windows.Forms.Button()
        Me.cmdSet = New System.Windows.Forms.Button()
        Me.cmdAppDefs = New System.Windows.Forms.Button()
        Me.chkPScan = New System.Windows.Forms.CheckBox()
        Me.lblSVdisabled = New System.Windows.Forms.Label()
        Me.lblDebug = New System.Windows.Forms.Label()
        Me.lblDLstatus = New System.Windows.Forms.Label()
        Me.ssbProgBar = New System.Windows.Forms.ProgressBar()
        Me.fraAppSelect = New System.Windows.Forms.GroupBox()
        Me.lblApplication = New System.Windows.Forms.Label()
        Me.nupdnApp = New System.Windows.Forms.NumericUpDown()
        Me.txtApp = New System.Windows.Forms.TextBox()
        Me.radBasicMode = New System.Windows.Forms.RadioButton()
        Me.radAdvancedMode = New System.Windows.Forms.RadioButton()
        Me.cmdLoadAp = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsslblBaud = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsslblComStat = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsslblPic = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsslCyriRioStat = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsslHartBeatInd = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tbcmdOpen = New System.Windows.Forms.ToolStripButton()
        Me.tbcmdSave = New System.Windows.Forms.ToolStripButton()
        Me.tbcmdHelp = New System.Windows.Forms.ToolStripButton()
        Me.tbcmdInfo = New System.Windows.Forms.ToolStripButton()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSettingsOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSaveSettings = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBaudSet = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBaud4800 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBaud9600 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBaud19200 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBaud38400 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBaud115200 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSVdisable = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRCLdisable = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHartBeatEnb = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFactory = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFaultFrame = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolTipsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuToolOff = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuToolOn = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuToolBalloonType = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOnlineManual = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUpgrade = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.tabMain.SuspendLayout()
        Me.tbgAccuStep.SuspendLayout()
        Me.TabAccuStep.SuspendLayout()
        Me.TabAccuSETUP.SuspendLayout()
        Me.fraHMT.SuspendLayout()
        CType(Me.nupdnAS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nupdnEL, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraCAL.SuspendLayout()
        CType(Me.nupdnCA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nupdnCA2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nupdnCT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nupdnCC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nupdnCB, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabAccuOperation.SuspendLayout()
        CType(Me.nupdnSS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nupdnMU, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nupdnMF, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nupdnLT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nupdnLD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nupdnLG, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nupdnVF, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraTorque.SuspendLayout()
        CType(Me.nupdnTQ, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraST.SuspendLayout()
        Me.tbgComm.SuspendLayout()
        CType(Me.nupdnEM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nupdnBD, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraES.SuspendLayout()
        Me.fraQD.SuspendLayout()
        Me.fraPY.SuspendLayout()
        Me.fraDG.SuspendLayout()
        Me.fraCheckSum.SuspendLayout()
        Me.fraContC.SuspendLayout()
        Me.tbgIO.SuspendLayout()
        Me.TabConfigIO.SuspendLayout()
        Me.tpgInputs.SuspendLayout()
        Me.tpgOutputs.SuspendLayout()
        CType(Me.nupdnWT, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraAO.SuspendLayout()
        Me.TabAO.SuspendLayout()
        Me.TabAObyte0.SuspendLayout()
        Me.TabAObyte1.SuspendLayout()
        Me.fraCI.SuspendLayout()
        Me.fraIA.SuspendLayout()
        Me.fraCM.SuspendLayout()
        CType(Me.nupdnFM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nupdnFE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nupdnEA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nupdnCW, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nupdnSP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nupdnID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nupdnDD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nupdnSD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nupdnCM, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbgMotion.SuspendLayout()
        Me.TabMotion.SuspendLayout()
        Me.tpgMotion1.SuspendLayout()
        Me.fraHCDT.SuspendLayout()
        CType(Me.nupdnMT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nupdnHT, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraRCHC.SuspendLayout()
        CType(Me.nupdnMSEL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nupdnHC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nupdnRC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraDE.SuspendLayout()
        Me.tpgMotion2.SuspendLayout()
        Me.fraAccDecl.SuspendLayout()
        CType(Me.nupdnA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nupdnD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nupdnVI, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nupdnVM, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraMotionFlags.SuspendLayout()
        Me.fraVEL.SuspendLayout()
        Me.tpgMotion3.SuspendLayout()
        Me.fraAnaCts.SuspendLayout()
        CType(Me.nupdnAF, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nupdnAC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nupdnAD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nupdnAA, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraAI.SuspendLayout()
        Me.fraAM.SuspendLayout()
        Me.tbgDeviceID.SuspendLayout()
        Me.fraDevID.SuspendLayout()
        Me.fraConfig1.SuspendLayout()
        CType(Me.nupdnFX, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraPW.SuspendLayout()
        Me.fraRestore.SuspendLayout()
        Me.tbgFactory.SuspendLayout()
        Me.fraPWMft.SuspendLayout()
        Me.fraENCft.SuspendLayout()
        Me.fraSNft.SuspendLayout()
        Me.fraPNft.SuspendLayout()
        Me.fraOptionSet.SuspendLayout()
        Me.fraBasic.SuspendLayout()
        CType(Me.nupdnHTb, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nupdnHCb, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nupdnRCb, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nupdnMSELb, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nupdnEAb, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nupdnFMb, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nupdnCMb, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nupdnFEb, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraCIb.SuspendLayout()
        Me.fraDevIDb.SuspendLayout()
        Me.fraError.SuspendLayout()
        Me.fraMain.SuspendLayout()
        Me.fraAppSelect.SuspendLayout()
        CType(Me.nupdnApp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'tDelay
        '
        Me.tDelay.Interval = 1
        '
        'tmrHeartBeat
        '
        Me.tmrHeartBeat.Interval = 1500
        '
        'tUsageTimer
        '
        Me.tUsageTimer.Interval = 3000
        '
        'tabMain
        '
        Me.tabMain.Controls.Add(Me.tbgAccuStep)
        Me.tabMain.Controls.Add(Me.tbgComm)
        Me.tabMain.Controls.Add(Me.tbgIO)
        Me.tabMain.Controls.Add(Me.tbgMotion)
        Me.tabMain.Controls.Add(Me.tbgDeviceID)
        Me.tabMain.Controls.Add(Me.tbgFactory)
        Me.tabMain.Location = New System.Drawing.Point(12, 139)
        Me.tabMain.Name = "tabMain"
        Me.tabMain.SelectedIndex = 0
        Me.tabMain.Size = New System.Drawing.Size(994, 354)
        Me.tabMain.TabIndex = 0
        '
        'tbgAccuStep
        '
        Me.tbgAccuStep.Controls.Add(Me.TabAccuStep)
        Me.tbgAccuStep.Location = New System.Drawing.Point(4, 22)
        Me.tbgAccuStep.Name = "tbgAccuStep"
        Me.tbgAccuStep.Padding = New System.Windows.Forms.Padding(3)
        Me.tbgAccuStep.Size = New System.Drawing.Size(986, 328)
        Me.tbgAccuStep.TabIndex = 0
        Me.tbgAccuStep.Text = "AccuStep"
        Me.tbgAccuStep.UseVisualStyleBackColor = True
        '
        'TabAccuStep
        '
        Me.TabAccuStep.Controls.Add(Me.TabAccuSETUP)
        Me.TabAccuStep.Controls.Add(Me.TabAccuOperation)
        Me.TabAccuStep.Location = New System.Drawing.Point(6, 6)
        Me.TabAccuStep.Name = "TabAccuStep"
        Me.TabAccuStep.SelectedIndex = 0
        Me.TabAccuStep.Size = New System.Drawing.Size(974, 316)
        Me.TabAccuStep.TabIndex = 0
        '
        'TabAccuSETUP
        '
        Me.TabAccuSETUP.Controls.Add(Me.fraHMT)
        Me.TabAccuSETUP.Controls.Add(Me.fraCAL)
        Me.TabAccuSETUP.Controls.Add(Me.Label25)
        Me.TabAccuSETUP.Controls.Add(Me.nupdnCB)
        Me.TabAccuSETUP.Controls.Add(Me.txtCB)
        Me.TabAccuSETUP.Controls.Add(Me.cmdSC1)
        Me.TabAccuSETUP.Controls.Add(Me.cmdSC0)
        Me.TabAccuSETUP.Controls.Add(Me.cmdCF)
        Me.TabAccuSETUP.Controls.Add(Me.lblCF)
        Me.TabAccuSETUP.Location = New System.Drawing.Point(4, 22)
        Me.TabAccuSETUP.Name = "TabAccuSETUP"
        Me.TabAccuSETUP.Padding = New System.Windows.Forms.Padding(3)
        Me.TabAccuSETUP.Size = New System.Drawing.Size(966, 290)
        Me.TabAccuSETUP.TabIndex = 0
        Me.TabAccuSETUP.Text = "Setup"
        Me.TabAccuSETUP.UseVisualStyleBackColor = True
        '
        'fraHMT
        '
        Me.fraHMT.Controls.Add(Me.Label2)
        Me.fraHMT.Controls.Add(Me.nupdnAS)
        Me.fraHMT.Controls.Add(Me.txtAS)
        Me.fraHMT.Controls.Add(Me.Label19)
        Me.fraHMT.Controls.Add(Me.nupdnEL)
        Me.fraHMT.Controls.Add(Me.txtEL)
        Me.fraHMT.Location = New System.Drawing.Point(6, 6)
        Me.fraHMT.Name = "fraHMT"
        Me.fraHMT.Size = New System.Drawing.Size(380, 84)
        Me.fraHMT.TabIndex = 0
        Me.fraHMT.TabStop = False
        Me.fraHMT.Text = "HMT"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 25)
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "AS  HMT mode"
        '
        'nupdnAS
        '
        Me.nupdnAS.Location = New System.Drawing.Point(162, 22)
        Me.nupdnAS.Maximum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nupdnAS.Name = "nupdnAS"
        Me.nupdnAS.Size = New System.Drawing.Size(90, 20)
        Me.nupdnAS.TabIndex = 1
        '
        'txtAS
        '
        Me.txtAS.Location = New System.Drawing.Point(258, 22)
        Me.txtAS.Name = "txtAS"
        Me.txtAS.ReadOnly = True
        Me.txtAS.Size = New System.Drawing.Size(110, 20)
        Me.txtAS.TabIndex = 2
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(8, 53)
        Me.Label19.Name = "Label19"
        Me.Label19.TabIndex = 3
        Me.Label19.Text = "EL  Encoder lines"
        '
        'nupdnEL
        '
        Me.nupdnEL.Enabled = False
        Me.nupdnEL.Location = New System.Drawing.Point(162, 50)
        Me.nupdnEL.Maximum = New Decimal(New Integer() {8, 0, 0, 0})
        Me.nupdnEL.Name = "nupdnEL"
        Me.nupdnEL.Size = New System.Drawing.Size(90, 20)
        Me.nupdnEL.TabIndex = 4
        '
        'txtEL
        '
        Me.txtEL.Enabled = False
        Me.txtEL.Location = New System.Drawing.Point(258, 50)
        Me.txtEL.Name = "txtEL"
        Me.txtEL.ReadOnly = True
        Me.txtEL.Size = New System.Drawing.Size(110, 20)
        Me.txtEL.TabIndex = 5
        '
        'fraCAL
        '
        Me.fraCAL.Controls.Add(Me.Label21)
        Me.fraCAL.Controls.Add(Me.nupdnCA)
        Me.fraCAL.Controls.Add(Me.txtCA)
        Me.fraCAL.Controls.Add(Me.Label16)
        Me.fraCAL.Controls.Add(Me.nupdnCA2)
        Me.fraCAL.Controls.Add(Me.txtCA2)
        Me.fraCAL.Controls.Add(Me.Label23)
        Me.fraCAL.Controls.Add(Me.nupdnCT)
        Me.fraCAL.Controls.Add(Me.txtCT)
        Me.fraCAL.Controls.Add(Me.Label22)
        Me.fraCAL.Controls.Add(Me.nupdnCC)
        Me.fraCAL.Controls.Add(Me.txtCC)
        Me.fraCAL.Controls.Add(Me.Label30)
        Me.fraCAL.Location = New System.Drawing.Point(6, 96)
        Me.fraCAL.Name = "fraCAL"
        Me.fraCAL.Size = New System.Drawing.Size(380, 150)
        Me.fraCAL.TabIndex = 1
        Me.fraCAL.TabStop = False
        Me.fraCAL.Text = "Calibration"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(8, 25)
        Me.Label21.Name = "Label21"
        Me.Label21.TabIndex = 0
        Me.Label21.Text = "CA  Calibration mode"
        '
        'nupdnCA
        '
        Me.nupdnCA.Location = New System.Drawing.Point(162, 22)
        Me.nupdnCA.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nupdnCA.Name = "nupdnCA"
        Me.nupdnCA.Size = New System.Drawing.Size(90, 20)
        Me.nupdnCA.TabIndex = 1
        '
        'txtCA
        '
        Me.txtCA.Location = New System.Drawing.Point(258, 22)
        Me.txtCA.Name = "txtCA"
        Me.txtCA.ReadOnly = True
        Me.txtCA.Size = New System.Drawing.Size(110, 20)
        Me.txtCA.TabIndex = 2
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(8, 51)
        Me.Label16.Name = "Label16"
        Me.Label16.TabIndex = 3
        Me.Label16.Text = "CA  Offset mode"
        '
        'nupdnCA2
        '
        Me.nupdnCA2.Location = New System.Drawing.Point(162, 48)
        Me.nupdnCA2.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nupdnCA2.Name = "nupdnCA2"
        Me.nupdnCA2.Size = New System.Drawing.Size(90, 20)
        Me.nupdnCA2.TabIndex = 4
        '
        'txtCA2
        '
        Me.txtCA2.Location = New System.Drawing.Point(258, 48)
        Me.txtCA2.Name = "txtCA2"
        Me.txtCA2.ReadOnly = True
        Me.txtCA2.Size = New System.Drawing.Size(110, 20)
        Me.txtCA2.TabIndex = 5
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(8, 77)
        Me.Label23.Name = "Label23"
        Me.Label23.TabIndex = 6
        Me.Label23.Text = "CT  Calibration time (mS)"
        '
        'nupdnCT
        '
        Me.nupdnCT.Location = New System.Drawing.Point(162, 74)
        Me.nupdnCT.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.nupdnCT.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nupdnCT.Name = "nupdnCT"
        Me.nupdnCT.Size = New System.Drawing.Size(90, 20)
        Me.nupdnCT.TabIndex = 7
        Me.nupdnCT.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'txtCT
        '
        Me.txtCT.Location = New System.Drawing.Point(258, 74)
        Me.txtCT.Name = "txtCT"
        Me.txtCT.Size = New System.Drawing.Size(110, 20)
        Me.txtCT.TabIndex = 8
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(8, 103)
        Me.Label22.Name = "Label22"
        Me.Label22.TabIndex = 9
        Me.Label22.Text = "CC  Calibration current %"
        '
        'nupdnCC
        '
        Me.nupdnCC.Location = New System.Drawing.Point(162, 100)
        Me.nupdnCC.Maximum = New Decimal(New Integer() {100, 0, 0, 0})
        Me.nupdnCC.Name = "nupdnCC"
        Me.nupdnCC.Size = New System.Drawing.Size(90, 20)
        Me.nupdnCC.TabIndex = 10
        '
        'txtCC
        '
        Me.txtCC.Location = New System.Drawing.Point(258, 100)
        Me.txtCC.Name = "txtCC"
        Me.txtCC.ReadOnly = True
        Me.txtCC.Size = New System.Drawing.Size(110, 20)
        Me.txtCC.TabIndex = 11
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(8, 128)
        Me.Label30.Name = "Label30"
        Me.Label30.TabIndex = 12
        Me.Label30.Text = "Read from the drive by SC 0 / SC 1"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(400, 17)
        Me.Label25.Name = "Label25"
        Me.Label25.TabIndex = 2
        Me.Label25.Text = "CB  Control bounds"
        '
        'nupdnCB
        '
        Me.nupdnCB.Location = New System.Drawing.Point(554, 14)
        Me.nupdnCB.Maximum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.nupdnCB.Name = "nupdnCB"
        Me.nupdnCB.Size = New System.Drawing.Size(90, 20)
        Me.nupdnCB.TabIndex = 3
        '
        'txtCB
        '
        Me.txtCB.Location = New System.Drawing.Point(650, 14)
        Me.txtCB.Name = "txtCB"
        Me.txtCB.ReadOnly = True
        Me.txtCB.Size = New System.Drawing.Size(110, 20)
        Me.txtCB.TabIndex = 4
        '
        'cmdSC1
        '
        Me.cmdSC1.Location = New System.Drawing.Point(400, 48)
        Me.cmdSC1.Name = "cmdSC1"
        Me.cmdSC1.Size = New System.Drawing.Size(180, 26)
        Me.cmdSC1.TabIndex = 5
        Me.cmdSC1.Text = "SC 1  Test Motor/Encoder"
        Me.cmdSC1.UseVisualStyleBackColor = True
        '
        'cmdSC0
        '
        Me.cmdSC0.Location = New System.Drawing.Point(400, 80)
        Me.cmdSC0.Name = "cmdSC0"
        Me.cmdSC0.Size = New System.Drawing.Size(180, 26)
        Me.cmdSC0.TabIndex = 6
        Me.cmdSC0.Text = "SC 0  Calibrate"
        Me.cmdSC0.UseVisualStyleBackColor = True
        '
        'cmdCF
        '
        Me.cmdCF.Location = New System.Drawing.Point(400, 112)
        Me.cmdCF.Name = "cmdCF"
        Me.cmdCF.Size = New System.Drawing.Size(80, 26)
        Me.cmdCF.TabIndex = 7
        Me.cmdCF.Text = "CF=1"
        Me.cmdCF.UseVisualStyleBackColor = True
        '
        'lblCF
        '
        Me.lblCF.AutoSize = True
        Me.lblCF.Location = New System.Drawing.Point(486, 118)
        Me.lblCF.Name = "lblCF"
        Me.lblCF.TabIndex = 8
        Me.lblCF.Text = "CF  Configuration switches on"
        '
        'TabAccuOperation
        '
        Me.TabAccuOperation.Controls.Add(Me.lblSS)
        Me.TabAccuOperation.Controls.Add(Me.nupdnSS)
        Me.TabAccuOperation.Controls.Add(Me.txtSS)
        Me.TabAccuOperation.Controls.Add(Me.lblMU)
        Me.TabAccuOperation.Controls.Add(Me.nupdnMU)
        Me.TabAccuOperation.Controls.Add(Me.txtMU)
        Me.TabAccuOperation.Controls.Add(Me.chkMU)
        Me.TabAccuOperation.Controls.Add(Me.lblMF)
        Me.TabAccuOperation.Controls.Add(Me.nupdnMF)
        Me.TabAccuOperation.Controls.Add(Me.txtMF)
        Me.TabAccuOperation.Controls.Add(Me.Label31)
        Me.TabAccuOperation.Controls.Add(Me.nupdnLT)
        Me.TabAccuOperation.Controls.Add(Me.txtLT)
        Me.TabAccuOperation.Controls.Add(Me.Label27)
        Me.TabAccuOperation.Controls.Add(Me.nupdnLD)
        Me.TabAccuOperation.Controls.Add(Me.txtLD)
        Me.TabAccuOperation.Controls.Add(Me.Label28)
        Me.TabAccuOperation.Controls.Add(Me.nupdnLG)
        Me.TabAccuOperation.Controls.Add(Me.txtLG)
        Me.TabAccuOperation.Controls.Add(Me.lblVF)
        Me.TabAccuOperation.Controls.Add(Me.nupdnVF)
        Me.TabAccuOperation.Controls.Add(Me.txtVF)
        Me.TabAccuOperation.Controls.Add(Me.lblLL)
        Me.TabAccuOperation.Controls.Add(Me.txtLL)
        Me.TabAccuOperation.Controls.Add(Me.lblLR)
        Me.TabAccuOperation.Controls.Add(Me.txtLR)
        Me.TabAccuOperation.Controls.Add(Me.fraTorque)
        Me.TabAccuOperation.Controls.Add(Me.fraST)
        Me.TabAccuOperation.Location = New System.Drawing.Point(4, 22)
        Me.TabAccuOperation.Name = "TabAccuOperation"
        Me.TabAccuOperation.Padding = New System.Windows.Forms.Padding(3)
        Me.TabAccuOperation.Size = New System.Drawing.Size(966, 290)
        Me.TabAccuOperation.TabIndex = 1
        Me.TabAccuOperation.Text = "Operation"
        Me.TabAccuOperation.UseVisualStyleBackColor = True
        '
        'lblSS
        '
        Me.lblSS.AutoSize = True
        Me.lblSS.Location = New System.Drawing.Point(6, 11)
        Me.lblSS.Name = "lblSS"
        Me.lblSS.TabIndex = 0
        Me.lblSS.Text = "SS  System speed"
        '
        'nupdnSS
        '
        Me.nupdnSS.Location = New System.Drawing.Point(160, 8)
        Me.nupdnSS.Maximum = New Decimal(New Integer() {2560000, 0, 0, 0})
        Me.nupdnSS.Name = "nupdnSS"
        Me.nupdnSS.Size = New System.Drawing.Size(90, 20)
        Me.nupdnSS.TabIndex = 1
        '
        'txtSS
        '
        Me.txtSS.Location = New System.Drawing.Point(256, 8)
        Me.txtSS.Name = "txtSS"
        Me.txtSS.Size = New System.Drawing.Size(110, 20)
        Me.txtSS.TabIndex = 2
        '
        'lblMU
        '
        Me.lblMU.AutoSize = True
        Me.lblMU.Location = New System.Drawing.Point(6, 37)
        Me.lblMU.Name = "lblMU"
        Me.lblMU.TabIndex = 3
        Me.lblMU.Text = "MU  Step make up"
        '
        'nupdnMU
        '
        Me.nupdnMU.Location = New System.Drawing.Point(160, 34)
        Me.nupdnMU.Maximum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nupdnMU.Name = "nupdnMU"
        Me.nupdnMU.Size = New System.Drawing.Size(90, 20)
        Me.nupdnMU.TabIndex = 4
        '
        'txtMU
        '
        Me.txtMU.Location = New System.Drawing.Point(256, 34)
        Me.txtMU.Name = "txtMU"
        Me.txtMU.ReadOnly = True
        Me.txtMU.Size = New System.Drawing.Size(136, 20)
        Me.txtMU.TabIndex = 5
        '
        'chkMU
        '
        Me.chkMU.Enabled = False
        Me.chkMU.Location = New System.Drawing.Point(160, 62)
        Me.chkMU.Name = "chkMU"
        Me.chkMU.Size = New System.Drawing.Size(173, 20)
        Me.chkMU.TabIndex = 6
        Me.chkMU.Text = "Clear LL on MU change"
        Me.chkMU.UseVisualStyleBackColor = True
        '
        'lblMF
        '
        Me.lblMF.AutoSize = True
        Me.lblMF.Location = New System.Drawing.Point(6, 89)
        Me.lblMF.Name = "lblMF"
        Me.lblMF.TabIndex = 7
        Me.lblMF.Text = "MF  Make up freq."
        '
        'nupdnMF
        '
        Me.nupdnMF.Location = New System.Drawing.Point(160, 86)
        Me.nupdnMF.Maximum = New Decimal(New Integer() {4800000, 0, 0, 0})
        Me.nupdnMF.Minimum = New Decimal(New Integer() {367, 0, 0, 0})
        Me.nupdnMF.Name = "nupdnMF"
        Me.nupdnMF.Size = New System.Drawing.Size(90, 20)
        Me.nupdnMF.TabIndex = 8
        Me.nupdnMF.Value = New Decimal(New Integer() {367, 0, 0, 0})
        '
        'txtMF
        '
        Me.txtMF.Location = New System.Drawing.Point(256, 86)
        Me.txtMF.Name = "txtMF"
        Me.txtMF.Size = New System.Drawing.Size(110, 20)
        Me.txtMF.TabIndex = 9
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(6, 115)
        Me.Label31.Name = "Label31"
        Me.Label31.TabIndex = 10
        Me.Label31.Text = "LT  Locked rotor timeout"
        '
        'nupdnLT
        '
        Me.nupdnLT.Location = New System.Drawing.Point(160, 112)
        Me.nupdnLT.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.nupdnLT.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nupdnLT.Name = "nupdnLT"
        Me.nupdnLT.Size = New System.Drawing.Size(90, 20)
        Me.nupdnLT.TabIndex = 11
        Me.nupdnLT.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'txtLT
        '
        Me.txtLT.Location = New System.Drawing.Point(256, 112)
        Me.txtLT.Name = "txtLT"
        Me.txtLT.Size = New System.Drawing.Size(110, 20)
        Me.txtLT.TabIndex = 12
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(6, 141)
        Me.Label27.Name = "Label27"
        Me.Label27.TabIndex = 13
        Me.Label27.Text = "LD  Lead limit"
        '
        'nupdnLD
        '
        Me.nupdnLD.Location = New System.Drawing.Point(160, 138)
        Me.nupdnLD.Maximum = New Decimal(New Integer() {2147483647, 0, 0, 0})
        Me.nupdnLD.Name = "nupdnLD"
        Me.nupdnLD.Size = New System.Drawing.Size(90, 20)
        Me.nupdnLD.TabIndex = 14
        '
        'txtLD
        '
        Me.txtLD.Location = New System.Drawing.Point(256, 138)
        Me.txtLD.Name = "txtLD"
        Me.txtLD.Size = New System.Drawing.Size(110, 20)
        Me.txtLD.TabIndex = 15
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(6, 167)
        Me.Label28.Name = "Label28"
        Me.Label28.TabIndex = 16
        Me.Label28.Text = "LG  Lag limit"
        '
        'nupdnLG
        '
        Me.nupdnLG.Location = New System.Drawing.Point(160, 164)
        Me.nupdnLG.Maximum = New Decimal(New Integer() {2147483647, 0, 0, 0})
        Me.nupdnLG.Name = "nupdnLG"
        Me.nupdnLG.Size = New System.Drawing.Size(90, 20)
        Me.nupdnLG.TabIndex = 17
        '
        'txtLG
        '
        Me.txtLG.Location = New System.Drawing.Point(256, 164)
        Me.txtLG.Name = "txtLG"
        Me.txtLG.Size = New System.Drawing.Size(110, 20)
        Me.txtLG.TabIndex = 18
        '
        'lblVF
        '
        Me.lblVF.AutoSize = True
        Me.lblVF.Location = New System.Drawing.Point(6, 193)
        Me.lblVF.Name = "lblVF"
        Me.lblVF.TabIndex = 19
        Me.lblVF.Text = "VF"
        '
        'nupdnVF
        '
        Me.nupdnVF.Location = New System.Drawing.Point(160, 190)
        Me.nupdnVF.Maximum = New Decimal(New Integer() {32767, 0, 0, 0})
        Me.nupdnVF.Name = "nupdnVF"
        Me.nupdnVF.Size = New System.Drawing.Size(90, 20)
        Me.nupdnVF.TabIndex = 20
        '
        'txtVF
        '
        Me.txtVF.Location = New System.Drawing.Point(256, 190)
        Me.txtVF.Name = "txtVF"
        Me.txtVF.ReadOnly = True
        Me.txtVF.Size = New System.Drawing.Size(110, 20)
        Me.txtVF.TabIndex = 21
        '
        'lblLL
        '
        Me.lblLL.AutoSize = True
        Me.lblLL.Location = New System.Drawing.Point(6, 219)
        Me.lblLL.Name = "lblLL"
        Me.lblLL.TabIndex = 22
        Me.lblLL.Text = "LL  Lead/Lag count"
        '
        'txtLL
        '
        Me.txtLL.Location = New System.Drawing.Point(164, 216)
        Me.txtLL.Name = "txtLL"
        Me.txtLL.ReadOnly = True
        Me.txtLL.Size = New System.Drawing.Size(110, 20)
        Me.txtLL.TabIndex = 23
        '
        'lblLR
        '
        Me.lblLR.AutoSize = True
        Me.lblLR.Location = New System.Drawing.Point(6, 245)
        Me.lblLR.Name = "lblLR"
        Me.lblLR.TabIndex = 24
        Me.lblLR.Text = "LR  Locked rotor flag"
        '
        'txtLR
        '
        Me.txtLR.Location = New System.Drawing.Point(164, 242)
        Me.txtLR.Name = "txtLR"
        Me.txtLR.ReadOnly = True
        Me.txtLR.Size = New System.Drawing.Size(110, 20)
        Me.txtLR.TabIndex = 25
        '
        'fraTorque
        '
        Me.fraTorque.Controls.Add(Me.Label69)
        Me.fraTorque.Controls.Add(Me.nupdnTQ)
        Me.fraTorque.Controls.Add(Me.txtTQ)
        Me.fraTorque.Controls.Add(Me.lblT)
        Me.fraTorque.Controls.Add(Me.txtT)
        Me.fraTorque.Location = New System.Drawing.Point(400, 6)
        Me.fraTorque.Name = "fraTorque"
        Me.fraTorque.Size = New System.Drawing.Size(380, 80)
        Me.fraTorque.TabIndex = 26
        Me.fraTorque.TabStop = False
        Me.fraTorque.Text = "Torque"
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Location = New System.Drawing.Point(8, 25)
        Me.Label69.Name = "Label69"
        Me.Label69.TabIndex = 0
        Me.Label69.Text = "TQ  Max. torque %"
        '
        'nupdnTQ
        '
        Me.nupdnTQ.Location = New System.Drawing.Point(162, 22)
        Me.nupdnTQ.Maximum = New Decimal(New Integer() {100, 0, 0, 0})
        Me.nupdnTQ.Name = "nupdnTQ"
        Me.nupdnTQ.Size = New System.Drawing.Size(90, 20)
        Me.nupdnTQ.TabIndex = 1
        '
        'txtTQ
        '
        Me.txtTQ.Location = New System.Drawing.Point(258, 22)
        Me.txtTQ.Name = "txtTQ"
        Me.txtTQ.ReadOnly = True
        Me.txtTQ.Size = New System.Drawing.Size(110, 20)
        Me.txtTQ.TabIndex = 2
        '
        'lblT
        '
        Me.lblT.AutoSize = True
        Me.lblT.Location = New System.Drawing.Point(8, 53)
        Me.lblT.Name = "lblT"
        Me.lblT.TabIndex = 3
        Me.lblT.Text = "T  Torque %"
        '
        'txtT
        '
        Me.txtT.Location = New System.Drawing.Point(166, 50)
        Me.txtT.Name = "txtT"
        Me.txtT.ReadOnly = True
        Me.txtT.Size = New System.Drawing.Size(110, 20)
        Me.txtT.TabIndex = 4
        '
        'fraST
        '
        Me.fraST.Controls.Add(Me.chkST1)
        Me.fraST.Controls.Add(Me.chkST2)
        Me.fraST.Controls.Add(Me.chkST4)
        Me.fraST.Controls.Add(Me.chkST8)
        Me.fraST.Controls.Add(Me.chkST16)
        Me.fraST.Controls.Add(Me.chkST32)
        Me.fraST.Controls.Add(Me.chkST64)
        Me.fraST.Controls.Add(Me.chkST128)
        Me.fraST.Controls.Add(Me.Label24)
        Me.fraST.Controls.Add(Me.txtST)
        Me.fraST.Controls.Add(Me.Label34)
        Me.fraST.Location = New System.Drawing.Point(400, 92)
        Me.fraST.Name = "fraST"
        Me.fraST.Size = New System.Drawing.Size(380, 190)
        Me.fraST.TabIndex = 27
        Me.fraST.TabStop = False
        Me.fraST.Text = "Hybrid Status (ST)"
        '
        'chkST1
        '
        Me.chkST1.Location = New System.Drawing.Point(10, 20)
        Me.chkST1.Name = "chkST1"
        Me.chkST1.Size = New System.Drawing.Size(89, 20)
        Me.chkST1.TabIndex = 0
        Me.chkST1.Tag = "1"
        Me.chkST1.Text = "Bit 0 (1)"
        Me.chkST1.UseVisualStyleBackColor = True
        '
        'chkST2
        '
        Me.chkST2.Location = New System.Drawing.Point(10, 42)
        Me.chkST2.Name = "chkST2"
        Me.chkST2.Size = New System.Drawing.Size(89, 20)
        Me.chkST2.TabIndex = 1
        Me.chkST2.Tag = "2"
        Me.chkST2.Text = "Bit 1 (2)"
        Me.chkST2.UseVisualStyleBackColor = True
        '
        'chkST4
        '
        Me.chkST4.Location = New System.Drawing.Point(10, 64)
        Me.chkST4.Name = "chkST4"
        Me.chkST4.Size = New System.Drawing.Size(89, 20)
        Me.chkST4.TabIndex = 2
        Me.chkST4.Tag = "4"
        Me.chkST4.Text = "Bit 2 (4)"
        Me.chkST4.UseVisualStyleBackColor = True
        '
        'chkST8
        '
        Me.chkST8.Location = New System.Drawing.Point(10, 86)
        Me.chkST8.Name = "chkST8"
        Me.chkST8.Size = New System.Drawing.Size(89, 20)
        Me.chkST8.TabIndex = 3
        Me.chkST8.Tag = "8"
        Me.chkST8.Text = "Bit 3 (8)"
        Me.chkST8.UseVisualStyleBackColor = True
        '
        'chkST16
        '
        Me.chkST16.Location = New System.Drawing.Point(190, 20)
        Me.chkST16.Name = "chkST16"
        Me.chkST16.Size = New System.Drawing.Size(131, 20)
        Me.chkST16.TabIndex = 4
        Me.chkST16.Tag = "16"
        Me.chkST16.Text = "HMT active (16)"
        Me.chkST16.UseVisualStyleBackColor = True
        '
        'chkST32
        '
        Me.chkST32.Location = New System.Drawing.Point(190, 42)
        Me.chkST32.Name = "chkST32"
        Me.chkST32.Size = New System.Drawing.Size(145, 20)
        Me.chkST32.TabIndex = 5
        Me.chkST32.Tag = "32"
        Me.chkST32.Text = "Direction OK (32)"
        Me.chkST32.UseVisualStyleBackColor = True
        '
        'chkST64
        '
        Me.chkST64.Location = New System.Drawing.Point(190, 64)
        Me.chkST64.Name = "chkST64"
        Me.chkST64.Size = New System.Drawing.Size(152, 20)
        Me.chkST64.TabIndex = 6
        Me.chkST64.Tag = "64"
        Me.chkST64.Text = "Resolution OK (64)"
        Me.chkST64.UseVisualStyleBackColor = True
        '
        'chkST128
        '
        Me.chkST128.Location = New System.Drawing.Point(190, 86)
        Me.chkST128.Name = "chkST128"
        Me.chkST128.Size = New System.Drawing.Size(103, 20)
        Me.chkST128.TabIndex = 7
        Me.chkST128.Tag = "128"
        Me.chkST128.Text = "Bit 7 (128)"
        Me.chkST128.UseVisualStyleBackColor = True
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(10, 117)
        Me.Label24.Name = "Label24"
        Me.Label24.TabIndex = 8
        Me.Label24.Text = "ST"
        '
        'txtST
        '
        Me.txtST.Location = New System.Drawing.Point(40, 114)
        Me.txtST.Name = "txtST"
        Me.txtST.ReadOnly = True
        Me.txtST.Size = New System.Drawing.Size(70, 20)
        Me.txtST.TabIndex = 9
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(10, 144)
        Me.Label34.Name = "Label34"
        Me.Label34.TabIndex = 10
        Me.Label34.Text = "Set after SC 1 / SC 0 and while scanning"
        '
        'tbgComm
        '
        Me.tbgComm.Controls.Add(Me.Label6)
        Me.tbgComm.Controls.Add(Me.nupdnEM)
        Me.tbgComm.Controls.Add(Me.txtEM)
        Me.tbgComm.Controls.Add(Me.Label1)
        Me.tbgComm.Controls.Add(Me.nupdnBD)
        Me.tbgComm.Controls.Add(Me.txtBD)
        Me.tbgComm.Controls.Add(Me.Label5)
        Me.tbgComm.Controls.Add(Me.txtDN)
        Me.tbgComm.Controls.Add(Me.fraES)
        Me.tbgComm.Controls.Add(Me.fraQD)
        Me.tbgComm.Controls.Add(Me.fraPY)
        Me.tbgComm.Controls.Add(Me.fraDG)
        Me.tbgComm.Controls.Add(Me.fraCheckSum)
        Me.tbgComm.Controls.Add(Me.fraContC)
        Me.tbgComm.Location = New System.Drawing.Point(4, 22)
        Me.tbgComm.Name = "tbgComm"
        Me.tbgComm.Padding = New System.Windows.Forms.Padding(3)
        Me.tbgComm.Size = New System.Drawing.Size(986, 328)
        Me.tbgComm.TabIndex = 1
        Me.tbgComm.Text = "Communication"
        Me.tbgComm.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 11)
        Me.Label6.Name = "Label6"
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "EM  Echo mode"
        '
        'nupdnEM
        '
        Me.nupdnEM.Location = New System.Drawing.Point(160, 8)
        Me.nupdnEM.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.nupdnEM.Name = "nupdnEM"
        Me.nupdnEM.Size = New System.Drawing.Size(90, 20)
        Me.nupdnEM.TabIndex = 1
        '
        'txtEM
        '
        Me.txtEM.Location = New System.Drawing.Point(256, 8)
        Me.txtEM.Name = "txtEM"
        Me.txtEM.ReadOnly = True
        Me.txtEM.Size = New System.Drawing.Size(220, 20)
        Me.txtEM.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 37)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "BD  Baud rate"
        '
        'nupdnBD
        '
        Me.nupdnBD.Location = New System.Drawing.Point(160, 34)
        Me.nupdnBD.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nupdnBD.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nupdnBD.Name = "nupdnBD"
        Me.nupdnBD.Size = New System.Drawing.Size(90, 20)
        Me.nupdnBD.TabIndex = 4
        Me.nupdnBD.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'txtBD
        '
        Me.txtBD.Location = New System.Drawing.Point(256, 34)
        Me.txtBD.Name = "txtBD"
        Me.txtBD.ReadOnly = True
        Me.txtBD.Size = New System.Drawing.Size(110, 20)
        Me.txtBD.TabIndex = 5
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 63)
        Me.Label5.Name = "Label5"
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "DN  Device name"
        '
        'txtDN
        '
        Me.txtDN.Location = New System.Drawing.Point(160, 60)
        Me.txtDN.Name = "txtDN"
        Me.txtDN.Size = New System.Drawing.Size(40, 20)
        Me.txtDN.TabIndex = 7
        '
        'fraES
        '
        Me.fraES.Controls.Add(Me.radES0)
        Me.fraES.Controls.Add(Me.radES1)
        Me.fraES.Controls.Add(Me.radES2)
        Me.fraES.Controls.Add(Me.radES3)
        Me.fraES.Location = New System.Drawing.Point(6, 92)
        Me.fraES.Name = "fraES"
        Me.fraES.Size = New System.Drawing.Size(200, 120)
        Me.fraES.TabIndex = 8
        Me.fraES.TabStop = False
        Me.fraES.Text = "ES"
        '
        'radES0
        '
        Me.radES0.Location = New System.Drawing.Point(10, 20)
        Me.radES0.Name = "radES0"
        Me.radES0.Size = New System.Drawing.Size(33, 20)
        Me.radES0.TabIndex = 0
        Me.radES0.Text = "0"
        Me.radES0.UseVisualStyleBackColor = True
        '
        'radES1
        '
        Me.radES1.Location = New System.Drawing.Point(10, 44)
        Me.radES1.Name = "radES1"
        Me.radES1.Size = New System.Drawing.Size(96, 20)
        Me.radES1.TabIndex = 1
        Me.radES1.Text = "1  Default"
        Me.radES1.UseVisualStyleBackColor = True
        '
        'radES2
        '
        Me.radES2.Location = New System.Drawing.Point(10, 68)
        Me.radES2.Name = "radES2"
        Me.radES2.Size = New System.Drawing.Size(33, 20)
        Me.radES2.TabIndex = 2
        Me.radES2.Text = "2"
        Me.radES2.UseVisualStyleBackColor = True
        '
        'radES3
        '
        Me.radES3.Location = New System.Drawing.Point(10, 92)
        Me.radES3.Name = "radES3"
        Me.radES3.Size = New System.Drawing.Size(33, 20)
        Me.radES3.TabIndex = 3
        Me.radES3.Text = "3"
        Me.radES3.UseVisualStyleBackColor = True
        '
        'fraQD
        '
        Me.fraQD.Controls.Add(Me.radQDdis)
        Me.fraQD.Controls.Add(Me.radQDenb)
        Me.fraQD.Location = New System.Drawing.Point(212, 92)
        Me.fraQD.Name = "fraQD"
        Me.fraQD.Size = New System.Drawing.Size(180, 70)
        Me.fraQD.TabIndex = 9
        Me.fraQD.TabStop = False
        Me.fraQD.Text = "QD"
        '
        'radQDdis
        '
        Me.radQDdis.Location = New System.Drawing.Point(10, 20)
        Me.radQDdis.Name = "radQDdis"
        Me.radQDdis.Size = New System.Drawing.Size(82, 20)
        Me.radQDdis.TabIndex = 0
        Me.radQDdis.Text = "Disabled"
        Me.radQDdis.UseVisualStyleBackColor = True
        '
        'radQDenb
        '
        Me.radQDenb.Location = New System.Drawing.Point(10, 44)
        Me.radQDenb.Name = "radQDenb"
        Me.radQDenb.Size = New System.Drawing.Size(75, 20)
        Me.radQDenb.TabIndex = 1
        Me.radQDenb.Text = "Enabled"
        Me.radQDenb.UseVisualStyleBackColor = True
        '
        'fraPY
        '
        Me.fraPY.Controls.Add(Me.radPYdis)
        Me.fraPY.Controls.Add(Me.radPYenb)
        Me.fraPY.Location = New System.Drawing.Point(398, 92)
        Me.fraPY.Name = "fraPY"
        Me.fraPY.Size = New System.Drawing.Size(180, 70)
        Me.fraPY.TabIndex = 10
        Me.fraPY.TabStop = False
        Me.fraPY.Text = "PY  Party mode"
        '
        'radPYdis
        '
        Me.radPYdis.Location = New System.Drawing.Point(10, 20)
        Me.radPYdis.Name = "radPYdis"
        Me.radPYdis.Size = New System.Drawing.Size(82, 20)
        Me.radPYdis.TabIndex = 0
        Me.radPYdis.Text = "Disabled"
        Me.radPYdis.UseVisualStyleBackColor = True
        '
        'radPYenb
        '
        Me.radPYenb.Location = New System.Drawing.Point(10, 44)
        Me.radPYenb.Name = "radPYenb"
        Me.radPYenb.Size = New System.Drawing.Size(75, 20)
        Me.radPYenb.TabIndex = 1
        Me.radPYenb.Text = "Enabled"
        Me.radPYenb.UseVisualStyleBackColor = True
        '
        'fraDG
        '
        Me.fraDG.Controls.Add(Me.radDGenb)
        Me.fraDG.Controls.Add(Me.radDGdis)
        Me.fraDG.Location = New System.Drawing.Point(584, 92)
        Me.fraDG.Name = "fraDG"
        Me.fraDG.Size = New System.Drawing.Size(180, 70)
        Me.fraDG.TabIndex = 11
        Me.fraDG.TabStop = False
        Me.fraDG.Text = "DG"
        '
        'radDGenb
        '
        Me.radDGenb.Location = New System.Drawing.Point(10, 20)
        Me.radDGenb.Name = "radDGenb"
        Me.radDGenb.Size = New System.Drawing.Size(75, 20)
        Me.radDGenb.TabIndex = 0
        Me.radDGenb.Text = "Enabled"
        Me.radDGenb.UseVisualStyleBackColor = True
        '
        'radDGdis
        '
        Me.radDGdis.Location = New System.Drawing.Point(10, 44)
        Me.radDGdis.Name = "radDGdis"
        Me.radDGdis.Size = New System.Drawing.Size(82, 20)
        Me.radDGdis.TabIndex = 1
        Me.radDGdis.Text = "Disabled"
        Me.radDGdis.UseVisualStyleBackColor = True
        '
        'fraCheckSum
        '
        Me.fraCheckSum.Controls.Add(Me.radCKoff)
        Me.fraCheckSum.Controls.Add(Me.radCK1)
        Me.fraCheckSum.Controls.Add(Me.radCK2)
        Me.fraCheckSum.Location = New System.Drawing.Point(212, 168)
        Me.fraCheckSum.Name = "fraCheckSum"
        Me.fraCheckSum.Size = New System.Drawing.Size(250, 96)
        Me.fraCheckSum.TabIndex = 12
        Me.fraCheckSum.TabStop = False
        Me.fraCheckSum.Text = "CK  Checksum"
        '
        'radCKoff
        '
        Me.radCKoff.Location = New System.Drawing.Point(10, 20)
        Me.radCKoff.Name = "radCKoff"
        Me.radCKoff.Size = New System.Drawing.Size(47, 20)
        Me.radCKoff.TabIndex = 0
        Me.radCKoff.Text = "Off"
        Me.radCKoff.UseVisualStyleBackColor = True
        '
        'radCK1
        '
        Me.radCK1.Location = New System.Drawing.Point(10, 44)
        Me.radCK1.Name = "radCK1"
        Me.radCK1.Size = New System.Drawing.Size(194, 20)
        Me.radCK1.TabIndex = 1
        Me.radCK1.Text = "ACK/NAK Checksum && Error"
        Me.radCK1.UseVisualStyleBackColor = True
        '
        'radCK2
        '
        Me.radCK2.Location = New System.Drawing.Point(10, 68)
        Me.radCK2.Name = "radCK2"
        Me.radCK2.Size = New System.Drawing.Size(173, 20)
        Me.radCK2.TabIndex = 2
        Me.radCK2.Text = "ACK/NAK Checksum only"
        Me.radCK2.UseVisualStyleBackColor = True
        '
        'fraContC
        '
        Me.fraContC.Controls.Add(Me.radCntCdis)
        Me.fraContC.Controls.Add(Me.radCntCenb)
        Me.fraContC.Controls.Add(Me.radCntCaddy)
        Me.fraContC.Location = New System.Drawing.Point(468, 168)
        Me.fraContC.Name = "fraContC"
        Me.fraContC.Size = New System.Drawing.Size(250, 96)
        Me.fraContC.TabIndex = 13
        Me.fraContC.TabStop = False
        Me.fraContC.Text = "CE"
        '
        'radCntCdis
        '
        Me.radCntCdis.Location = New System.Drawing.Point(10, 20)
        Me.radCntCdis.Name = "radCntCdis"
        Me.radCntCdis.Size = New System.Drawing.Size(82, 20)
        Me.radCntCdis.TabIndex = 0
        Me.radCntCdis.Text = "Disabled"
        Me.radCntCdis.UseVisualStyleBackColor = True
        '
        'radCntCenb
        '
        Me.radCntCenb.Location = New System.Drawing.Point(10, 44)
        Me.radCntCenb.Name = "radCntCenb"
        Me.radCntCenb.Size = New System.Drawing.Size(75, 20)
        Me.radCntCenb.TabIndex = 1
        Me.radCntCenb.Text = "Enabled"
        Me.radCntCenb.UseVisualStyleBackColor = True
        '
        'radCntCaddy
        '
        Me.radCntCaddy.Location = New System.Drawing.Point(10, 68)
        Me.radCntCaddy.Name = "radCntCaddy"
        Me.radCntCaddy.Size = New System.Drawing.Size(96, 20)
        Me.radCntCaddy.TabIndex = 2
        Me.radCntCaddy.Text = "Party Mode"
        Me.radCntCaddy.UseVisualStyleBackColor = True
        '
        'tbgIO
        '
        Me.tbgIO.Controls.Add(Me.TabConfigIO)
        Me.tbgIO.Controls.Add(Me.lblWT)
        Me.tbgIO.Controls.Add(Me.nupdnWT)
        Me.tbgIO.Controls.Add(Me.txtWT)
        Me.tbgIO.Controls.Add(Me.lblC1)
        Me.tbgIO.Controls.Add(Me.txtC1)
        Me.tbgIO.Controls.Add(Me.lblC2)
        Me.tbgIO.Controls.Add(Me.txtC2)
        Me.tbgIO.Controls.Add(Me.fraAO)
        Me.tbgIO.Controls.Add(Me.fraCI)
        Me.tbgIO.Controls.Add(Me.fraIA)
        Me.tbgIO.Controls.Add(Me.fraCM)
        Me.tbgIO.Location = New System.Drawing.Point(4, 22)
        Me.tbgIO.Name = "tbgIO"
        Me.tbgIO.Padding = New System.Windows.Forms.Padding(3)
        Me.tbgIO.Size = New System.Drawing.Size(986, 328)
        Me.tbgIO.TabIndex = 2
        Me.tbgIO.Text = "I/O"
        Me.tbgIO.UseVisualStyleBackColor = True
        '
        'TabConfigIO
        '
        Me.TabConfigIO.Controls.Add(Me.tpgInputs)
        Me.TabConfigIO.Controls.Add(Me.tpgOutputs)
        Me.TabConfigIO.Location = New System.Drawing.Point(6, 6)
        Me.TabConfigIO.Name = "TabConfigIO"
        Me.TabConfigIO.SelectedIndex = 0
        Me.TabConfigIO.Size = New System.Drawing.Size(250, 190)
        Me.TabConfigIO.TabIndex = 0
        '
        'tpgInputs
        '
        Me.tpgInputs.Controls.Add(Me.Label11)
        Me.tpgInputs.Controls.Add(Me.txtI1)
        Me.tpgInputs.Controls.Add(Me.Label32)
        Me.tpgInputs.Controls.Add(Me.txtI2)
        Me.tpgInputs.Controls.Add(Me.Label33)
        Me.tpgInputs.Controls.Add(Me.txtI3)
        Me.tpgInputs.Controls.Add(Me.Label44)
        Me.tpgInputs.Controls.Add(Me.txtI4)
        Me.tpgInputs.Controls.Add(Me.Label45)
        Me.tpgInputs.Controls.Add(Me.txtI5)
        Me.tpgInputs.Controls.Add(Me.Label46)
        Me.tpgInputs.Controls.Add(Me.txtI6)
        Me.tpgInputs.Location = New System.Drawing.Point(4, 22)
        Me.tpgInputs.Name = "tpgInputs"
        Me.tpgInputs.Padding = New System.Windows.Forms.Padding(3)
        Me.tpgInputs.Size = New System.Drawing.Size(242, 164)
        Me.tpgInputs.TabIndex = 0
        Me.tpgInputs.Text = "Inputs"
        Me.tpgInputs.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(8, 11)
        Me.Label11.Name = "Label11"
        Me.Label11.TabIndex = 0
        Me.Label11.Text = "I1"
        '
        'txtI1
        '
        Me.txtI1.Location = New System.Drawing.Point(52, 8)
        Me.txtI1.Name = "txtI1"
        Me.txtI1.ReadOnly = True
        Me.txtI1.Size = New System.Drawing.Size(70, 20)
        Me.txtI1.TabIndex = 1
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(8, 37)
        Me.Label32.Name = "Label32"
        Me.Label32.TabIndex = 2
        Me.Label32.Text = "I2"
        '
        'txtI2
        '
        Me.txtI2.Location = New System.Drawing.Point(52, 34)
        Me.txtI2.Name = "txtI2"
        Me.txtI2.ReadOnly = True
        Me.txtI2.Size = New System.Drawing.Size(70, 20)
        Me.txtI2.TabIndex = 3
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(8, 63)
        Me.Label33.Name = "Label33"
        Me.Label33.TabIndex = 4
        Me.Label33.Text = "I3"
        '
        'txtI3
        '
        Me.txtI3.Location = New System.Drawing.Point(52, 60)
        Me.txtI3.Name = "txtI3"
        Me.txtI3.ReadOnly = True
        Me.txtI3.Size = New System.Drawing.Size(70, 20)
        Me.txtI3.TabIndex = 5
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(8, 89)
        Me.Label44.Name = "Label44"
        Me.Label44.TabIndex = 6
        Me.Label44.Text = "I4"
        '
        'txtI4
        '
        Me.txtI4.Location = New System.Drawing.Point(52, 86)
        Me.txtI4.Name = "txtI4"
        Me.txtI4.ReadOnly = True
        Me.txtI4.Size = New System.Drawing.Size(70, 20)
        Me.txtI4.TabIndex = 7
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(8, 115)
        Me.Label45.Name = "Label45"
        Me.Label45.TabIndex = 8
        Me.Label45.Text = "I5"
        '
        'txtI5
        '
        Me.txtI5.Location = New System.Drawing.Point(52, 112)
        Me.txtI5.Name = "txtI5"
        Me.txtI5.ReadOnly = True
        Me.txtI5.Size = New System.Drawing.Size(70, 20)
        Me.txtI5.TabIndex = 9
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(8, 141)
        Me.Label46.Name = "Label46"
        Me.Label46.TabIndex = 10
        Me.Label46.Text = "I6"
        '
        'txtI6
        '
        Me.txtI6.Location = New System.Drawing.Point(52, 138)
        Me.txtI6.Name = "txtI6"
        Me.txtI6.ReadOnly = True
        Me.txtI6.Size = New System.Drawing.Size(70, 20)
        Me.txtI6.TabIndex = 11
        '
        'tpgOutputs
        '
        Me.tpgOutputs.Controls.Add(Me.Label68)
        Me.tpgOutputs.Controls.Add(Me.txtO1)
        Me.tpgOutputs.Controls.Add(Me.Label67)
        Me.tpgOutputs.Controls.Add(Me.txtO2)
        Me.tpgOutputs.Location = New System.Drawing.Point(4, 22)
        Me.tpgOutputs.Name = "tpgOutputs"
        Me.tpgOutputs.Padding = New System.Windows.Forms.Padding(3)
        Me.tpgOutputs.Size = New System.Drawing.Size(242, 164)
        Me.tpgOutputs.TabIndex = 1
        Me.tpgOutputs.Text = "Outputs"
        Me.tpgOutputs.UseVisualStyleBackColor = True
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Location = New System.Drawing.Point(8, 11)
        Me.Label68.Name = "Label68"
        Me.Label68.TabIndex = 0
        Me.Label68.Text = "O1"
        '
        'txtO1
        '
        Me.txtO1.Location = New System.Drawing.Point(52, 8)
        Me.txtO1.Name = "txtO1"
        Me.txtO1.Size = New System.Drawing.Size(70, 20)
        Me.txtO1.TabIndex = 1
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Location = New System.Drawing.Point(8, 37)
        Me.Label67.Name = "Label67"
        Me.Label67.TabIndex = 2
        Me.Label67.Text = "O2"
        '
        'txtO2
        '
        Me.txtO2.Location = New System.Drawing.Point(52, 34)
        Me.txtO2.Name = "txtO2"
        Me.txtO2.Size = New System.Drawing.Size(70, 20)
        Me.txtO2.TabIndex = 3
        '
        'lblWT
        '
        Me.lblWT.AutoSize = True
        Me.lblWT.Location = New System.Drawing.Point(6, 207)
        Me.lblWT.Name = "lblWT"
        Me.lblWT.TabIndex = 1
        Me.lblWT.Text = "WT  Temp. warning"
        '
        'nupdnWT
        '
        Me.nupdnWT.Location = New System.Drawing.Point(120, 204)
        Me.nupdnWT.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nupdnWT.Name = "nupdnWT"
        Me.nupdnWT.Size = New System.Drawing.Size(60, 20)
        Me.nupdnWT.TabIndex = 2
        '
        'txtWT
        '
        Me.txtWT.Location = New System.Drawing.Point(186, 204)
        Me.txtWT.Name = "txtWT"
        Me.txtWT.ReadOnly = True
        Me.txtWT.Size = New System.Drawing.Size(64, 20)
        Me.txtWT.TabIndex = 3
        '
        'lblC1
        '
        Me.lblC1.AutoSize = True
        Me.lblC1.Location = New System.Drawing.Point(6, 233)
        Me.lblC1.Name = "lblC1"
        Me.lblC1.TabIndex = 4
        Me.lblC1.Text = "C1"
        '
        'txtC1
        '
        Me.txtC1.Location = New System.Drawing.Point(120, 230)
        Me.txtC1.Name = "txtC1"
        Me.txtC1.Size = New System.Drawing.Size(136, 20)
        Me.txtC1.TabIndex = 5
        '
        'lblC2
        '
        Me.lblC2.AutoSize = True
        Me.lblC2.Location = New System.Drawing.Point(6, 259)
        Me.lblC2.Name = "lblC2"
        Me.lblC2.TabIndex = 6
        Me.lblC2.Text = "C2"
        '
        'txtC2
        '
        Me.txtC2.Location = New System.Drawing.Point(120, 256)
        Me.txtC2.Name = "txtC2"
        Me.txtC2.Size = New System.Drawing.Size(136, 20)
        Me.txtC2.TabIndex = 7
        '
        'fraAO
        '
        Me.fraAO.Controls.Add(Me.TabAO)
        Me.fraAO.Location = New System.Drawing.Point(262, 6)
        Me.fraAO.Name = "fraAO"
        Me.fraAO.Size = New System.Drawing.Size(300, 160)
        Me.fraAO.TabIndex = 8
        Me.fraAO.TabStop = False
        Me.fraAO.Text = "Attn. output && LED2"
        '
        'TabAO
        '
        Me.TabAO.Controls.Add(Me.TabAObyte0)
        Me.TabAO.Controls.Add(Me.TabAObyte1)
        Me.TabAO.Location = New System.Drawing.Point(6, 18)
        Me.TabAO.Name = "TabAO"
        Me.TabAO.SelectedIndex = 0
        Me.TabAO.Size = New System.Drawing.Size(288, 136)
        Me.TabAO.TabIndex = 0
        '
        'TabAObyte0
        '
        Me.TabAObyte0.Controls.Add(Me.chkAO1)
        Me.TabAObyte0.Controls.Add(Me.chkAO2)
        Me.TabAObyte0.Controls.Add(Me.chkAO4)
        Me.TabAObyte0.Controls.Add(Me.chkAO8)
        Me.TabAObyte0.Controls.Add(Me.chkAO16)
        Me.TabAObyte0.Controls.Add(Me.chkAO32)
        Me.TabAObyte0.Controls.Add(Me.chkAO64)
        Me.TabAObyte0.Controls.Add(Me.chkAO128)
        Me.TabAObyte0.Location = New System.Drawing.Point(4, 22)
        Me.TabAObyte0.Name = "TabAObyte0"
        Me.TabAObyte0.Padding = New System.Windows.Forms.Padding(3)
        Me.TabAObyte0.Size = New System.Drawing.Size(280, 110)
        Me.TabAObyte0.TabIndex = 0
        Me.TabAObyte0.Text = "Byte 0"
        Me.TabAObyte0.UseVisualStyleBackColor = True
        '
        'chkAO1
        '
        Me.chkAO1.Location = New System.Drawing.Point(6, 6)
        Me.chkAO1.Name = "chkAO1"
        Me.chkAO1.Size = New System.Drawing.Size(89, 20)
        Me.chkAO1.TabIndex = 0
        Me.chkAO1.Tag = "1"
        Me.chkAO1.Text = "Bit 0 (1)"
        Me.chkAO1.UseVisualStyleBackColor = True
        '
        'chkAO2
        '
        Me.chkAO2.Location = New System.Drawing.Point(6, 28)
        Me.chkAO2.Name = "chkAO2"
        Me.chkAO2.Size = New System.Drawing.Size(89, 20)
        Me.chkAO2.TabIndex = 1
        Me.chkAO2.Tag = "2"
        Me.chkAO2.Text = "Bit 1 (2)"
        Me.chkAO2.UseVisualStyleBackColor = True
        '
        'chkAO4
        '
        Me.chkAO4.Location = New System.Drawing.Point(6, 50)
        Me.chkAO4.Name = "chkAO4"
        Me.chkAO4.Size = New System.Drawing.Size(89, 20)
        Me.chkAO4.TabIndex = 2
        Me.chkAO4.Tag = "4"
        Me.chkAO4.Text = "Bit 2 (4)"
        Me.chkAO4.UseVisualStyleBackColor = True
        '
        'chkAO8
        '
        Me.chkAO8.Location = New System.Drawing.Point(6, 72)
        Me.chkAO8.Name = "chkAO8"
        Me.chkAO8.Size = New System.Drawing.Size(89, 20)
        Me.chkAO8.TabIndex = 3
        Me.chkAO8.Tag = "8"
        Me.chkAO8.Text = "Bit 3 (8)"
        Me.chkAO8.UseVisualStyleBackColor = True
        '
        'chkAO16
        '
        Me.chkAO16.Location = New System.Drawing.Point(142, 6)
        Me.chkAO16.Name = "chkAO16"
        Me.chkAO16.Size = New System.Drawing.Size(96, 20)
        Me.chkAO16.TabIndex = 4
        Me.chkAO16.Tag = "16"
        Me.chkAO16.Text = "Bit 4 (16)"
        Me.chkAO16.UseVisualStyleBackColor = True
        '
        'chkAO32
        '
        Me.chkAO32.Location = New System.Drawing.Point(142, 28)
        Me.chkAO32.Name = "chkAO32"
        Me.chkAO32.Size = New System.Drawing.Size(96, 20)
        Me.chkAO32.TabIndex = 5
        Me.chkAO32.Tag = "32"
        Me.chkAO32.Text = "Bit 5 (32)"
        Me.chkAO32.UseVisualStyleBackColor = True
        '
        'chkAO64
        '
        Me.chkAO64.Location = New System.Drawing.Point(142, 50)
        Me.chkAO64.Name = "chkAO64"
        Me.chkAO64.Size = New System.Drawing.Size(96, 20)
        Me.chkAO64.TabIndex = 6
        Me.chkAO64.Tag = "64"
        Me.chkAO64.Text = "Bit 6 (64)"
        Me.chkAO64.UseVisualStyleBackColor = True
        '
        'chkAO128
        '
        Me.chkAO128.Location = New System.Drawing.Point(142, 72)
        Me.chkAO128.Name = "chkAO128"
        Me.chkAO128.Size = New System.Drawing.Size(103, 20)
        Me.chkAO128.TabIndex = 7
        Me.chkAO128.Tag = "128"
        Me.chkAO128.Text = "Bit 7 (128)"
        Me.chkAO128.UseVisualStyleBackColor = True
        '
        'TabAObyte1
        '
        Me.TabAObyte1.Controls.Add(Me.chkAO256)
        Me.TabAObyte1.Controls.Add(Me.chkAO512)
        Me.TabAObyte1.Controls.Add(Me.chkAO1024)
        Me.TabAObyte1.Controls.Add(Me.chkAO2048)
        Me.TabAObyte1.Controls.Add(Me.chkAO4096)
        Me.TabAObyte1.Controls.Add(Me.chkAO8192)
        Me.TabAObyte1.Controls.Add(Me.chkAO16384)
        Me.TabAObyte1.Location = New System.Drawing.Point(4, 22)
        Me.TabAObyte1.Name = "TabAObyte1"
        Me.TabAObyte1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabAObyte1.Size = New System.Drawing.Size(280, 110)
        Me.TabAObyte1.TabIndex = 1
        Me.TabAObyte1.Text = "Byte 1"
        Me.TabAObyte1.UseVisualStyleBackColor = True
        '
        'chkAO256
        '
        Me.chkAO256.Location = New System.Drawing.Point(6, 6)
        Me.chkAO256.Name = "chkAO256"
        Me.chkAO256.Size = New System.Drawing.Size(103, 20)
        Me.chkAO256.TabIndex = 0
        Me.chkAO256.Tag = "256"
        Me.chkAO256.Text = "Bit 8 (256)"
        Me.chkAO256.UseVisualStyleBackColor = True
        '
        'chkAO512
        '
        Me.chkAO512.Location = New System.Drawing.Point(6, 28)
        Me.chkAO512.Name = "chkAO512"
        Me.chkAO512.Size = New System.Drawing.Size(103, 20)
        Me.chkAO512.TabIndex = 1
        Me.chkAO512.Tag = "512"
        Me.chkAO512.Text = "Bit 9 (512)"
        Me.chkAO512.UseVisualStyleBackColor = True
        '
        'chkAO1024
        '
        Me.chkAO1024.Location = New System.Drawing.Point(6, 50)
        Me.chkAO1024.Name = "chkAO1024"
        Me.chkAO1024.Size = New System.Drawing.Size(117, 20)
        Me.chkAO1024.TabIndex = 2
        Me.chkAO1024.Tag = "1024"
        Me.chkAO1024.Text = "Bit 10 (1024)"
        Me.chkAO1024.UseVisualStyleBackColor = True
        '
        'chkAO2048
        '
        Me.chkAO2048.Location = New System.Drawing.Point(6, 72)
        Me.chkAO2048.Name = "chkAO2048"
        Me.chkAO2048.Size = New System.Drawing.Size(117, 20)
        Me.chkAO2048.TabIndex = 3
        Me.chkAO2048.Tag = "2048"
        Me.chkAO2048.Text = "Bit 11 (2048)"
        Me.chkAO2048.UseVisualStyleBackColor = True
        '
        'chkAO4096
        '
        Me.chkAO4096.Location = New System.Drawing.Point(142, 6)
        Me.chkAO4096.Name = "chkAO4096"
        Me.chkAO4096.Size = New System.Drawing.Size(117, 20)
        Me.chkAO4096.TabIndex = 4
        Me.chkAO4096.Tag = "4096"
        Me.chkAO4096.Text = "Bit 12 (4096)"
        Me.chkAO4096.UseVisualStyleBackColor = True
        '
        'chkAO8192
        '
        Me.chkAO8192.Location = New System.Drawing.Point(142, 28)
        Me.chkAO8192.Name = "chkAO8192"
        Me.chkAO8192.Size = New System.Drawing.Size(117, 20)
        Me.chkAO8192.TabIndex = 5
        Me.chkAO8192.Tag = "8192"
        Me.chkAO8192.Text = "Bit 13 (8192)"
        Me.chkAO8192.UseVisualStyleBackColor = True
        '
        'chkAO16384
        '
        Me.chkAO16384.Location = New System.Drawing.Point(142, 50)
        Me.chkAO16384.Name = "chkAO16384"
        Me.chkAO16384.Size = New System.Drawing.Size(124, 20)
        Me.chkAO16384.TabIndex = 6
        Me.chkAO16384.Tag = "16384"
        Me.chkAO16384.Text = "Bit 14 (16384)"
        Me.chkAO16384.UseVisualStyleBackColor = True
        '
        'fraCI
        '
        Me.fraCI.Controls.Add(Me.chkCI1)
        Me.fraCI.Controls.Add(Me.chkCI2)
        Me.fraCI.Location = New System.Drawing.Point(262, 172)
        Me.fraCI.Name = "fraCI"
        Me.fraCI.Size = New System.Drawing.Size(145, 70)
        Me.fraCI.TabIndex = 9
        Me.fraCI.TabStop = False
        Me.fraCI.Text = "CI"
        '
        'chkCI1
        '
        Me.chkCI1.Location = New System.Drawing.Point(10, 20)
        Me.chkCI1.Name = "chkCI1"
        Me.chkCI1.Size = New System.Drawing.Size(54, 20)
        Me.chkCI1.TabIndex = 0
        Me.chkCI1.Tag = "1"
        Me.chkCI1.Text = "CI 1"
        Me.chkCI1.UseVisualStyleBackColor = True
        '
        'chkCI2
        '
        Me.chkCI2.Location = New System.Drawing.Point(10, 42)
        Me.chkCI2.Name = "chkCI2"
        Me.chkCI2.Size = New System.Drawing.Size(54, 20)
        Me.chkCI2.TabIndex = 1
        Me.chkCI2.Tag = "2"
        Me.chkCI2.Text = "CI 2"
        Me.chkCI2.UseVisualStyleBackColor = True
        '
        'fraIA
        '
        Me.fraIA.Controls.Add(Me.chkIA)
        Me.fraIA.Location = New System.Drawing.Point(413, 172)
        Me.fraIA.Name = "fraIA"
        Me.fraIA.Size = New System.Drawing.Size(149, 70)
        Me.fraIA.TabIndex = 10
        Me.fraIA.TabStop = False
        Me.fraIA.Text = "IA"
        '
        'chkIA
        '
        Me.chkIA.Location = New System.Drawing.Point(10, 20)
        Me.chkIA.Name = "chkIA"
        Me.chkIA.Size = New System.Drawing.Size(40, 20)
        Me.chkIA.TabIndex = 0
        Me.chkIA.Text = "IA"
        Me.chkIA.UseVisualStyleBackColor = True
        '
        'fraCM
        '
        Me.fraCM.Controls.Add(Me.Label14)
        Me.fraCM.Controls.Add(Me.nupdnFM)
        Me.fraCM.Controls.Add(Me.txtFM)
        Me.fraCM.Controls.Add(Me.Label13)
        Me.fraCM.Controls.Add(Me.nupdnFE)
        Me.fraCM.Controls.Add(Me.txtFE)
        Me.fraCM.Controls.Add(Me.lblEA)
        Me.fraCM.Controls.Add(Me.nupdnEA)
        Me.fraCM.Controls.Add(Me.txtEA)
        Me.fraCM.Controls.Add(Me.lblCW)
        Me.fraCM.Controls.Add(Me.nupdnCW)
        Me.fraCM.Controls.Add(Me.txtCW)
        Me.fraCM.Controls.Add(Me.lblSP)
        Me.fraCM.Controls.Add(Me.nupdnSP)
        Me.fraCM.Controls.Add(Me.txtSP)
        Me.fraCM.Controls.Add(Me.lblID)
        Me.fraCM.Controls.Add(Me.nupdnID)
        Me.fraCM.Controls.Add(Me.txtID)
        Me.fraCM.Controls.Add(Me.lblDD)
        Me.fraCM.Controls.Add(Me.nupdnDD)
        Me.fraCM.Controls.Add(Me.txtDD)
        Me.fraCM.Controls.Add(Me.lblSD)
        Me.fraCM.Controls.Add(Me.nupdnSD)
        Me.fraCM.Controls.Add(Me.txtSD)
        Me.fraCM.Controls.Add(Me.lblCM)
        Me.fraCM.Controls.Add(Me.nupdnCM)
        Me.fraCM.Controls.Add(Me.txtCM)
        Me.fraCM.Location = New System.Drawing.Point(568, 6)
        Me.fraCM.Name = "fraCM"
        Me.fraCM.Size = New System.Drawing.Size(410, 262)
        Me.fraCM.TabIndex = 11
        Me.fraCM.TabStop = False
        Me.fraCM.Text = "Inputs"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(8, 23)
        Me.Label14.Name = "Label14"
        Me.Label14.TabIndex = 0
        Me.Label14.Text = "FM  Step/Dir filter"
        '
        'nupdnFM
        '
        Me.nupdnFM.Location = New System.Drawing.Point(162, 20)
        Me.nupdnFM.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nupdnFM.Name = "nupdnFM"
        Me.nupdnFM.Size = New System.Drawing.Size(90, 20)
        Me.nupdnFM.TabIndex = 1
        '
        'txtFM
        '
        Me.txtFM.Location = New System.Drawing.Point(258, 20)
        Me.txtFM.Name = "txtFM"
        Me.txtFM.ReadOnly = True
        Me.txtFM.Size = New System.Drawing.Size(110, 20)
        Me.txtFM.TabIndex = 2
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(8, 49)
        Me.Label13.Name = "Label13"
        Me.Label13.TabIndex = 3
        Me.Label13.Text = "FE  Enable filter (mS)"
        '
        'nupdnFE
        '
        Me.nupdnFE.Location = New System.Drawing.Point(162, 46)
        Me.nupdnFE.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nupdnFE.Name = "nupdnFE"
        Me.nupdnFE.Size = New System.Drawing.Size(90, 20)
        Me.nupdnFE.TabIndex = 4
        '
        'txtFE
        '
        Me.txtFE.Location = New System.Drawing.Point(258, 46)
        Me.txtFE.Name = "txtFE"
        Me.txtFE.ReadOnly = True
        Me.txtFE.Size = New System.Drawing.Size(110, 20)
        Me.txtFE.TabIndex = 5
        '
        'lblEA
        '
        Me.lblEA.AutoSize = True
        Me.lblEA.Location = New System.Drawing.Point(8, 75)
        Me.lblEA.Name = "lblEA"
        Me.lblEA.TabIndex = 6
        Me.lblEA.Text = "EA  Enable active"
        '
        'nupdnEA
        '
        Me.nupdnEA.Location = New System.Drawing.Point(162, 72)
        Me.nupdnEA.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nupdnEA.Name = "nupdnEA"
        Me.nupdnEA.Size = New System.Drawing.Size(90, 20)
        Me.nupdnEA.TabIndex = 7
        '
        'txtEA
        '
        Me.txtEA.Location = New System.Drawing.Point(258, 72)
        Me.txtEA.Name = "txtEA"
        Me.txtEA.ReadOnly = True
        Me.txtEA.Size = New System.Drawing.Size(110, 20)
        Me.txtEA.TabIndex = 8
        '
        'lblCW
        '
        Me.lblCW.AutoSize = True
        Me.lblCW.Location = New System.Drawing.Point(8, 101)
        Me.lblCW.Name = "lblCW"
        Me.lblCW.TabIndex = 9
        Me.lblCW.Text = "CW  Clock width"
        '
        'nupdnCW
        '
        Me.nupdnCW.Location = New System.Drawing.Point(162, 98)
        Me.nupdnCW.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nupdnCW.Name = "nupdnCW"
        Me.nupdnCW.Size = New System.Drawing.Size(90, 20)
        Me.nupdnCW.TabIndex = 10
        '
        'txtCW
        '
        Me.txtCW.Location = New System.Drawing.Point(258, 98)
        Me.txtCW.Name = "txtCW"
        Me.txtCW.ReadOnly = True
        Me.txtCW.Size = New System.Drawing.Size(110, 20)
        Me.txtCW.TabIndex = 11
        '
        'lblSP
        '
        Me.lblSP.AutoSize = True
        Me.lblSP.Location = New System.Drawing.Point(8, 127)
        Me.lblSP.Name = "lblSP"
        Me.lblSP.TabIndex = 12
        Me.lblSP.Text = "SP  Stop polarity"
        '
        'nupdnSP
        '
        Me.nupdnSP.Location = New System.Drawing.Point(162, 124)
        Me.nupdnSP.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nupdnSP.Name = "nupdnSP"
        Me.nupdnSP.Size = New System.Drawing.Size(90, 20)
        Me.nupdnSP.TabIndex = 13
        '
        'txtSP
        '
        Me.txtSP.Location = New System.Drawing.Point(258, 124)
        Me.txtSP.Name = "txtSP"
        Me.txtSP.ReadOnly = True
        Me.txtSP.Size = New System.Drawing.Size(110, 20)
        Me.txtSP.TabIndex = 14
        '
        'lblID
        '
        Me.lblID.AutoSize = True
        Me.lblID.Location = New System.Drawing.Point(8, 153)
        Me.lblID.Name = "lblID"
        Me.lblID.TabIndex = 15
        Me.lblID.Text = "ID"
        '
        'nupdnID
        '
        Me.nupdnID.Location = New System.Drawing.Point(162, 150)
        Me.nupdnID.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nupdnID.Name = "nupdnID"
        Me.nupdnID.Size = New System.Drawing.Size(90, 20)
        Me.nupdnID.TabIndex = 16
        '
        'txtID
        '
        Me.txtID.Location = New System.Drawing.Point(258, 150)
        Me.txtID.Name = "txtID"
        Me.txtID.ReadOnly = True
        Me.txtID.Size = New System.Drawing.Size(110, 20)
        Me.txtID.TabIndex = 17
        '
        'lblDD
        '
        Me.lblDD.AutoSize = True
        Me.lblDD.Location = New System.Drawing.Point(8, 179)
        Me.lblDD.Name = "lblDD"
        Me.lblDD.TabIndex = 18
        Me.lblDD.Text = "DD  Direction debounce"
        '
        'nupdnDD
        '
        Me.nupdnDD.Location = New System.Drawing.Point(162, 176)
        Me.nupdnDD.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nupdnDD.Name = "nupdnDD"
        Me.nupdnDD.Size = New System.Drawing.Size(90, 20)
        Me.nupdnDD.TabIndex = 19
        '
        'txtDD
        '
        Me.txtDD.Location = New System.Drawing.Point(258, 176)
        Me.txtDD.Name = "txtDD"
        Me.txtDD.ReadOnly = True
        Me.txtDD.Size = New System.Drawing.Size(110, 20)
        Me.txtDD.TabIndex = 20
        '
        'lblSD
        '
        Me.lblSD.AutoSize = True
        Me.lblSD.Location = New System.Drawing.Point(8, 205)
        Me.lblSD.Name = "lblSD"
        Me.lblSD.TabIndex = 21
        Me.lblSD.Text = "SD  Start/Stop debounce"
        '
        'nupdnSD
        '
        Me.nupdnSD.Location = New System.Drawing.Point(162, 202)
        Me.nupdnSD.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nupdnSD.Name = "nupdnSD"
        Me.nupdnSD.Size = New System.Drawing.Size(90, 20)
        Me.nupdnSD.TabIndex = 22
        '
        'txtSD
        '
        Me.txtSD.Location = New System.Drawing.Point(258, 202)
        Me.txtSD.Name = "txtSD"
        Me.txtSD.ReadOnly = True
        Me.txtSD.Size = New System.Drawing.Size(110, 20)
        Me.txtSD.TabIndex = 23
        '
        'lblCM
        '
        Me.lblCM.AutoSize = True
        Me.lblCM.Location = New System.Drawing.Point(8, 231)
        Me.lblCM.Name = "lblCM"
        Me.lblCM.TabIndex = 24
        Me.lblCM.Text = "CM"
        '
        'nupdnCM
        '
        Me.nupdnCM.Location = New System.Drawing.Point(162, 228)
        Me.nupdnCM.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nupdnCM.Name = "nupdnCM"
        Me.nupdnCM.Size = New System.Drawing.Size(90, 20)
        Me.nupdnCM.TabIndex = 25
        '
        'txtCM
        '
        Me.txtCM.Location = New System.Drawing.Point(258, 228)
        Me.txtCM.Name = "txtCM"
        Me.txtCM.ReadOnly = True
        Me.txtCM.Size = New System.Drawing.Size(110, 20)
        Me.txtCM.TabIndex = 26
        '
        'tbgMotion
        '
        Me.tbgMotion.Controls.Add(Me.TabMotion)
        Me.tbgMotion.Location = New System.Drawing.Point(4, 22)
        Me.tbgMotion.Name = "tbgMotion"
        Me.tbgMotion.Padding = New System.Windows.Forms.Padding(3)
        Me.tbgMotion.Size = New System.Drawing.Size(986, 328)
        Me.tbgMotion.TabIndex = 3
        Me.tbgMotion.Text = "Motion"
        Me.tbgMotion.UseVisualStyleBackColor = True
        '
        'TabMotion
        '
        Me.TabMotion.Controls.Add(Me.tpgMotion1)
        Me.TabMotion.Controls.Add(Me.tpgMotion2)
        Me.TabMotion.Controls.Add(Me.tpgMotion3)
        Me.TabMotion.Location = New System.Drawing.Point(6, 6)
        Me.TabMotion.Name = "TabMotion"
        Me.TabMotion.SelectedIndex = 0
        Me.TabMotion.Size = New System.Drawing.Size(974, 316)
        Me.TabMotion.TabIndex = 0
        '
        'tpgMotion1
        '
        Me.tpgMotion1.Controls.Add(Me.fraHCDT)
        Me.tpgMotion1.Controls.Add(Me.fraRCHC)
        Me.tpgMotion1.Controls.Add(Me.fraDE)
        Me.tpgMotion1.Location = New System.Drawing.Point(4, 22)
        Me.tpgMotion1.Name = "tpgMotion1"
        Me.tpgMotion1.Padding = New System.Windows.Forms.Padding(3)
        Me.tpgMotion1.Size = New System.Drawing.Size(966, 290)
        Me.tpgMotion1.TabIndex = 0
        Me.tpgMotion1.Text = "Motion 1"
        Me.tpgMotion1.UseVisualStyleBackColor = True
        '
        'fraHCDT
        '
        Me.fraHCDT.Controls.Add(Me.lblMT)
        Me.fraHCDT.Controls.Add(Me.nupdnMT)
        Me.fraHCDT.Controls.Add(Me.txtMT)
        Me.fraHCDT.Controls.Add(Me.lblHT)
        Me.fraHCDT.Controls.Add(Me.nupdnHT)
        Me.fraHCDT.Controls.Add(Me.txtHT)
        Me.fraHCDT.Location = New System.Drawing.Point(6, 6)
        Me.fraHCDT.Name = "fraHCDT"
        Me.fraHCDT.Size = New System.Drawing.Size(380, 80)
        Me.fraHCDT.TabIndex = 0
        Me.fraHCDT.TabStop = False
        Me.fraHCDT.Text = "Delays"
        '
        'lblMT
        '
        Me.lblMT.AutoSize = True
        Me.lblMT.Location = New System.Drawing.Point(8, 25)
        Me.lblMT.Name = "lblMT"
        Me.lblMT.TabIndex = 0
        Me.lblMT.Text = "MT  Settling delay (mS)"
        '
        'nupdnMT
        '
        Me.nupdnMT.Location = New System.Drawing.Point(162, 22)
        Me.nupdnMT.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.nupdnMT.Name = "nupdnMT"
        Me.nupdnMT.Size = New System.Drawing.Size(90, 20)
        Me.nupdnMT.TabIndex = 1
        '
        'txtMT
        '
        Me.txtMT.Location = New System.Drawing.Point(258, 22)
        Me.txtMT.Name = "txtMT"
        Me.txtMT.Size = New System.Drawing.Size(110, 20)
        Me.txtMT.TabIndex = 2
        '
        'lblHT
        '
        Me.lblHT.AutoSize = True
        Me.lblHT.Location = New System.Drawing.Point(8, 53)
        Me.lblHT.Name = "lblHT"
        Me.lblHT.TabIndex = 3
        Me.lblHT.Text = "HT  Hold current delay (mS)"
        '
        'nupdnHT
        '
        Me.nupdnHT.Location = New System.Drawing.Point(162, 50)
        Me.nupdnHT.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.nupdnHT.Name = "nupdnHT"
        Me.nupdnHT.Size = New System.Drawing.Size(90, 20)
        Me.nupdnHT.TabIndex = 4
        '
        'txtHT
        '
        Me.txtHT.Location = New System.Drawing.Point(258, 50)
        Me.txtHT.Name = "txtHT"
        Me.txtHT.Size = New System.Drawing.Size(110, 20)
        Me.txtHT.TabIndex = 5
        '
        'fraRCHC
        '
        Me.fraRCHC.Controls.Add(Me.Label12)
        Me.fraRCHC.Controls.Add(Me.nupdnMSEL)
        Me.fraRCHC.Controls.Add(Me.txtMSEL)
        Me.fraRCHC.Controls.Add(Me.lblHC)
        Me.fraRCHC.Controls.Add(Me.nupdnHC)
        Me.fraRCHC.Controls.Add(Me.txtHC)
        Me.fraRCHC.Controls.Add(Me.lblRC)
        Me.fraRCHC.Controls.Add(Me.nupdnRC)
        Me.fraRCHC.Controls.Add(Me.txtRC)
        Me.fraRCHC.Location = New System.Drawing.Point(6, 92)
        Me.fraRCHC.Name = "fraRCHC"
        Me.fraRCHC.Size = New System.Drawing.Size(380, 110)
        Me.fraRCHC.TabIndex = 1
        Me.fraRCHC.TabStop = False
        Me.fraRCHC.Text = "Resolution and Currents"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(8, 25)
        Me.Label12.Name = "Label12"
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "MS  Microstep resolution"
        '
        'nupdnMSEL
        '
        Me.nupdnMSEL.Location = New System.Drawing.Point(162, 22)
        Me.nupdnMSEL.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.nupdnMSEL.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nupdnMSEL.Name = "nupdnMSEL"
        Me.nupdnMSEL.Size = New System.Drawing.Size(90, 20)
        Me.nupdnMSEL.TabIndex = 1
        Me.nupdnMSEL.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'txtMSEL
        '
        Me.txtMSEL.Location = New System.Drawing.Point(258, 22)
        Me.txtMSEL.Name = "txtMSEL"
        Me.txtMSEL.ReadOnly = True
        Me.txtMSEL.Size = New System.Drawing.Size(110, 20)
        Me.txtMSEL.TabIndex = 2
        '
        'lblHC
        '
        Me.lblHC.AutoSize = True
        Me.lblHC.Location = New System.Drawing.Point(8, 53)
        Me.lblHC.Name = "lblHC"
        Me.lblHC.TabIndex = 3
        Me.lblHC.Text = "HC  Hold current %"
        '
        'nupdnHC
        '
        Me.nupdnHC.Location = New System.Drawing.Point(162, 50)
        Me.nupdnHC.Maximum = New Decimal(New Integer() {100, 0, 0, 0})
        Me.nupdnHC.Name = "nupdnHC"
        Me.nupdnHC.Size = New System.Drawing.Size(90, 20)
        Me.nupdnHC.TabIndex = 4
        '
        'txtHC
        '
        Me.txtHC.Location = New System.Drawing.Point(258, 50)
        Me.txtHC.Name = "txtHC"
        Me.txtHC.ReadOnly = True
        Me.txtHC.Size = New System.Drawing.Size(110, 20)
        Me.txtHC.TabIndex = 5
        '
        'lblRC
        '
        Me.lblRC.AutoSize = True
        Me.lblRC.Location = New System.Drawing.Point(8, 81)
        Me.lblRC.Name = "lblRC"
        Me.lblRC.TabIndex = 6
        Me.lblRC.Text = "RC  Run current %"
        '
        'nupdnRC
        '
        Me.nupdnRC.Location = New System.Drawing.Point(162, 78)
        Me.nupdnRC.Maximum = New Decimal(New Integer() {100, 0, 0, 0})
        Me.nupdnRC.Name = "nupdnRC"
        Me.nupdnRC.Size = New System.Drawing.Size(90, 20)
        Me.nupdnRC.TabIndex = 7
        '
        'txtRC
        '
        Me.txtRC.Location = New System.Drawing.Point(258, 78)
        Me.txtRC.Name = "txtRC"
        Me.txtRC.ReadOnly = True
        Me.txtRC.Size = New System.Drawing.Size(110, 20)
        Me.txtRC.TabIndex = 8
        '
        'fraDE
        '
        Me.fraDE.Controls.Add(Me.radDEenb)
        Me.fraDE.Controls.Add(Me.radDEdis)
        Me.fraDE.Controls.Add(Me.Label8)
        Me.fraDE.Controls.Add(Me.txtDE)
        Me.fraDE.Location = New System.Drawing.Point(392, 6)
        Me.fraDE.Name = "fraDE"
        Me.fraDE.Size = New System.Drawing.Size(300, 80)
        Me.fraDE.TabIndex = 2
        Me.fraDE.TabStop = False
        Me.fraDE.Text = "Drive Enable State"
        '
        'radDEenb
        '
        Me.radDEenb.Location = New System.Drawing.Point(10, 20)
        Me.radDEenb.Name = "radDEenb"
        Me.radDEenb.Size = New System.Drawing.Size(75, 20)
        Me.radDEenb.TabIndex = 0
        Me.radDEenb.Text = "Enabled"
        Me.radDEenb.UseVisualStyleBackColor = True
        '
        'radDEdis
        '
        Me.radDEdis.Location = New System.Drawing.Point(10, 44)
        Me.radDEdis.Name = "radDEdis"
        Me.radDEdis.Size = New System.Drawing.Size(82, 20)
        Me.radDEdis.TabIndex = 1
        Me.radDEdis.Text = "Disabled"
        Me.radDEdis.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(120, 22)
        Me.Label8.Name = "Label8"
        Me.Label8.TabIndex = 2
        Me.Label8.Text = "State"
        '
        'txtDE
        '
        Me.txtDE.Location = New System.Drawing.Point(160, 19)
        Me.txtDE.Name = "txtDE"
        Me.txtDE.ReadOnly = True
        Me.txtDE.Size = New System.Drawing.Size(100, 20)
        Me.txtDE.TabIndex = 3
        '
        'tpgMotion2
        '
        Me.tpgMotion2.Controls.Add(Me.fraAccDecl)
        Me.tpgMotion2.Controls.Add(Me.fraMotionFlags)
        Me.tpgMotion2.Controls.Add(Me.fraVEL)
        Me.tpgMotion2.Location = New System.Drawing.Point(4, 22)
        Me.tpgMotion2.Name = "tpgMotion2"
        Me.tpgMotion2.Padding = New System.Windows.Forms.Padding(3)
        Me.tpgMotion2.Size = New System.Drawing.Size(966, 290)
        Me.tpgMotion2.TabIndex = 1
        Me.tpgMotion2.Text = "Motion 2"
        Me.tpgMotion2.UseVisualStyleBackColor = True
        '
        'fraAccDecl
        '
        Me.fraAccDecl.Controls.Add(Me.lblSL)
        Me.fraAccDecl.Controls.Add(Me.txtSL)
        Me.fraAccDecl.Controls.Add(Me.cmdSL)
        Me.fraAccDecl.Controls.Add(Me.Label15)
        Me.fraAccDecl.Controls.Add(Me.nupdnA)
        Me.fraAccDecl.Controls.Add(Me.txtA)
        Me.fraAccDecl.Controls.Add(Me.Label18)
        Me.fraAccDecl.Controls.Add(Me.nupdnD)
        Me.fraAccDecl.Controls.Add(Me.txtD)
        Me.fraAccDecl.Controls.Add(Me.Label40)
        Me.fraAccDecl.Controls.Add(Me.nupdnVI)
        Me.fraAccDecl.Controls.Add(Me.txtVI)
        Me.fraAccDecl.Controls.Add(Me.Label39)
        Me.fraAccDecl.Controls.Add(Me.nupdnVM)
        Me.fraAccDecl.Controls.Add(Me.txtVM)
        Me.fraAccDecl.Location = New System.Drawing.Point(6, 6)
        Me.fraAccDecl.Name = "fraAccDecl"
        Me.fraAccDecl.Size = New System.Drawing.Size(380, 162)
        Me.fraAccDecl.TabIndex = 0
        Me.fraAccDecl.TabStop = False
        Me.fraAccDecl.Text = "Acceleration and Velocity"
        '
        'lblSL
        '
        Me.lblSL.AutoSize = True
        Me.lblSL.Location = New System.Drawing.Point(8, 127)
        Me.lblSL.Name = "lblSL"
        Me.lblSL.TabIndex = 0
        Me.lblSL.Text = "SL  Slew (steps/sec.)"
        '
        'txtSL
        '
        Me.txtSL.Location = New System.Drawing.Point(162, 124)
        Me.txtSL.Name = "txtSL"
        Me.txtSL.Size = New System.Drawing.Size(90, 20)
        Me.txtSL.TabIndex = 1
        '
        'cmdSL
        '
        Me.cmdSL.Location = New System.Drawing.Point(258, 123)
        Me.cmdSL.Name = "cmdSL"
        Me.cmdSL.Size = New System.Drawing.Size(60, 23)
        Me.cmdSL.TabIndex = 2
        Me.cmdSL.Text = "Go"
        Me.cmdSL.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(8, 23)
        Me.Label15.Name = "Label15"
        Me.Label15.TabIndex = 3
        Me.Label15.Text = "A  Acceleration"
        '
        'nupdnA
        '
        Me.nupdnA.Location = New System.Drawing.Point(162, 20)
        Me.nupdnA.Maximum = New Decimal(New Integer() {1100000000, 0, 0, 0})
        Me.nupdnA.Minimum = New Decimal(New Integer() {66, 0, 0, 0})
        Me.nupdnA.Name = "nupdnA"
        Me.nupdnA.Size = New System.Drawing.Size(90, 20)
        Me.nupdnA.TabIndex = 4
        Me.nupdnA.Value = New Decimal(New Integer() {66, 0, 0, 0})
        '
        'txtA
        '
        Me.txtA.Location = New System.Drawing.Point(258, 20)
        Me.txtA.Name = "txtA"
        Me.txtA.Size = New System.Drawing.Size(110, 20)
        Me.txtA.TabIndex = 5
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(8, 49)
        Me.Label18.Name = "Label18"
        Me.Label18.TabIndex = 6
        Me.Label18.Text = "D  Deceleration"
        '
        'nupdnD
        '
        Me.nupdnD.Location = New System.Drawing.Point(162, 46)
        Me.nupdnD.Maximum = New Decimal(New Integer() {1100000000, 0, 0, 0})
        Me.nupdnD.Minimum = New Decimal(New Integer() {66, 0, 0, 0})
        Me.nupdnD.Name = "nupdnD"
        Me.nupdnD.Size = New System.Drawing.Size(90, 20)
        Me.nupdnD.TabIndex = 7
        Me.nupdnD.Value = New Decimal(New Integer() {66, 0, 0, 0})
        '
        'txtD
        '
        Me.txtD.Location = New System.Drawing.Point(258, 46)
        Me.txtD.Name = "txtD"
        Me.txtD.Size = New System.Drawing.Size(110, 20)
        Me.txtD.TabIndex = 8
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(8, 75)
        Me.Label40.Name = "Label40"
        Me.Label40.TabIndex = 9
        Me.Label40.Text = "VI  Initial velocity"
        '
        'nupdnVI
        '
        Me.nupdnVI.Location = New System.Drawing.Point(162, 72)
        Me.nupdnVI.Maximum = New Decimal(New Integer() {2560000, 0, 0, 0})
        Me.nupdnVI.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nupdnVI.Name = "nupdnVI"
        Me.nupdnVI.Size = New System.Drawing.Size(90, 20)
        Me.nupdnVI.TabIndex = 10
        Me.nupdnVI.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'txtVI
        '
        Me.txtVI.Location = New System.Drawing.Point(258, 72)
        Me.txtVI.Name = "txtVI"
        Me.txtVI.Size = New System.Drawing.Size(110, 20)
        Me.txtVI.TabIndex = 11
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(8, 101)
        Me.Label39.Name = "Label39"
        Me.Label39.TabIndex = 12
        Me.Label39.Text = "VM  Maximum velocity"
        '
        'nupdnVM
        '
        Me.nupdnVM.Location = New System.Drawing.Point(162, 98)
        Me.nupdnVM.Maximum = New Decimal(New Integer() {2560000, 0, 0, 0})
        Me.nupdnVM.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nupdnVM.Name = "nupdnVM"
        Me.nupdnVM.Size = New System.Drawing.Size(90, 20)
        Me.nupdnVM.TabIndex = 13
        Me.nupdnVM.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'txtVM
        '
        Me.txtVM.Location = New System.Drawing.Point(258, 98)
        Me.txtVM.Name = "txtVM"
        Me.txtVM.Size = New System.Drawing.Size(110, 20)
        Me.txtVM.TabIndex = 14
        '
        'fraMotionFlags
        '
        Me.fraMotionFlags.Controls.Add(Me.Label43)
        Me.fraMotionFlags.Controls.Add(Me.txtV)
        Me.fraMotionFlags.Controls.Add(Me.Label42)
        Me.fraMotionFlags.Controls.Add(Me.txtVC)
        Me.fraMotionFlags.Controls.Add(Me.Label41)
        Me.fraMotionFlags.Controls.Add(Me.txtMV)
        Me.fraMotionFlags.Location = New System.Drawing.Point(392, 6)
        Me.fraMotionFlags.Name = "fraMotionFlags"
        Me.fraMotionFlags.Size = New System.Drawing.Size(250, 110)
        Me.fraMotionFlags.TabIndex = 1
        Me.fraMotionFlags.TabStop = False
        Me.fraMotionFlags.Text = "Motion Flags"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(8, 25)
        Me.Label43.Name = "Label43"
        Me.Label43.TabIndex = 0
        Me.Label43.Text = "V  Velocity"
        '
        'txtV
        '
        Me.txtV.Location = New System.Drawing.Point(148, 22)
        Me.txtV.Name = "txtV"
        Me.txtV.ReadOnly = True
        Me.txtV.Size = New System.Drawing.Size(90, 20)
        Me.txtV.TabIndex = 1
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(8, 51)
        Me.Label42.Name = "Label42"
        Me.Label42.TabIndex = 2
        Me.Label42.Text = "VC  Velocity changing"
        '
        'txtVC
        '
        Me.txtVC.Location = New System.Drawing.Point(148, 48)
        Me.txtVC.Name = "txtVC"
        Me.txtVC.ReadOnly = True
        Me.txtVC.Size = New System.Drawing.Size(90, 20)
        Me.txtVC.TabIndex = 3
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(8, 77)
        Me.Label41.Name = "Label41"
        Me.Label41.TabIndex = 4
        Me.Label41.Text = "MV  Moving"
        '
        'txtMV
        '
        Me.txtMV.Location = New System.Drawing.Point(148, 74)
        Me.txtMV.Name = "txtMV"
        Me.txtMV.ReadOnly = True
        Me.txtMV.Size = New System.Drawing.Size(90, 20)
        Me.txtMV.TabIndex = 5
        '
        'fraVEL
        '
        Me.fraVEL.Controls.Add(Me.Label7)
        Me.fraVEL.Location = New System.Drawing.Point(6, 174)
        Me.fraVEL.Name = "fraVEL"
        Me.fraVEL.Size = New System.Drawing.Size(380, 50)
        Me.fraVEL.TabIndex = 2
        Me.fraVEL.TabStop = False
        Me.fraVEL.Text = "Velocity"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(8, 22)
        Me.Label7.Name = "Label7"
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "SL"
        '
        'tpgMotion3
        '
        Me.tpgMotion3.Controls.Add(Me.fraAnaCts)
        Me.tpgMotion3.Controls.Add(Me.fraAI)
        Me.tpgMotion3.Controls.Add(Me.fraAM)
        Me.tpgMotion3.Location = New System.Drawing.Point(4, 22)
        Me.tpgMotion3.Name = "tpgMotion3"
        Me.tpgMotion3.Padding = New System.Windows.Forms.Padding(3)
        Me.tpgMotion3.Size = New System.Drawing.Size(966, 290)
        Me.tpgMotion3.TabIndex = 2
        Me.tpgMotion3.Text = "Analog"
        Me.tpgMotion3.UseVisualStyleBackColor = True
        '
        'fraAnaCts
        '
        Me.fraAnaCts.Controls.Add(Me.Label35)
        Me.fraAnaCts.Controls.Add(Me.nupdnAF)
        Me.fraAnaCts.Controls.Add(Me.txtAF)
        Me.fraAnaCts.Controls.Add(Me.Label36)
        Me.fraAnaCts.Controls.Add(Me.nupdnAC)
        Me.fraAnaCts.Controls.Add(Me.txtAC)
        Me.fraAnaCts.Controls.Add(Me.Label37)
        Me.fraAnaCts.Controls.Add(Me.nupdnAD)
        Me.fraAnaCts.Controls.Add(Me.txtAD)
        Me.fraAnaCts.Controls.Add(Me.Label38)
        Me.fraAnaCts.Controls.Add(Me.nupdnAA)
        Me.fraAnaCts.Controls.Add(Me.txtAA)
        Me.fraAnaCts.Location = New System.Drawing.Point(6, 6)
        Me.fraAnaCts.Name = "fraAnaCts"
        Me.fraAnaCts.Size = New System.Drawing.Size(380, 136)
        Me.fraAnaCts.TabIndex = 0
        Me.fraAnaCts.TabStop = False
        Me.fraAnaCts.Text = "Analog Input Counts"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(8, 23)
        Me.Label35.Name = "Label35"
        Me.Label35.TabIndex = 0
        Me.Label35.Text = "AF  Full-scale count"
        '
        'nupdnAF
        '
        Me.nupdnAF.Location = New System.Drawing.Point(162, 20)
        Me.nupdnAF.Maximum = New Decimal(New Integer() {4095, 0, 0, 0})
        Me.nupdnAF.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nupdnAF.Name = "nupdnAF"
        Me.nupdnAF.Size = New System.Drawing.Size(90, 20)
        Me.nupdnAF.TabIndex = 1
        Me.nupdnAF.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'txtAF
        '
        Me.txtAF.Location = New System.Drawing.Point(258, 20)
        Me.txtAF.Name = "txtAF"
        Me.txtAF.Size = New System.Drawing.Size(110, 20)
        Me.txtAF.TabIndex = 2
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(8, 49)
        Me.Label36.Name = "Label36"
        Me.Label36.TabIndex = 3
        Me.Label36.Text = "AC  Center count"
        '
        'nupdnAC
        '
        Me.nupdnAC.Location = New System.Drawing.Point(162, 46)
        Me.nupdnAC.Maximum = New Decimal(New Integer() {4094, 0, 0, 0})
        Me.nupdnAC.Name = "nupdnAC"
        Me.nupdnAC.Size = New System.Drawing.Size(90, 20)
        Me.nupdnAC.TabIndex = 4
        '
        'txtAC
        '
        Me.txtAC.Location = New System.Drawing.Point(258, 46)
        Me.txtAC.Name = "txtAC"
        Me.txtAC.Size = New System.Drawing.Size(110, 20)
        Me.txtAC.TabIndex = 5
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(8, 75)
        Me.Label37.Name = "Label37"
        Me.Label37.TabIndex = 6
        Me.Label37.Text = "AD  Deadband count"
        '
        'nupdnAD
        '
        Me.nupdnAD.Location = New System.Drawing.Point(162, 72)
        Me.nupdnAD.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nupdnAD.Name = "nupdnAD"
        Me.nupdnAD.Size = New System.Drawing.Size(90, 20)
        Me.nupdnAD.TabIndex = 7
        '
        'txtAD
        '
        Me.txtAD.Location = New System.Drawing.Point(258, 72)
        Me.txtAD.Name = "txtAD"
        Me.txtAD.Size = New System.Drawing.Size(110, 20)
        Me.txtAD.TabIndex = 8
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(8, 101)
        Me.Label38.Name = "Label38"
        Me.Label38.TabIndex = 9
        Me.Label38.Text = "AA  Average"
        '
        'nupdnAA
        '
        Me.nupdnAA.Location = New System.Drawing.Point(162, 98)
        Me.nupdnAA.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nupdnAA.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nupdnAA.Name = "nupdnAA"
        Me.nupdnAA.Size = New System.Drawing.Size(90, 20)
        Me.nupdnAA.TabIndex = 10
        Me.nupdnAA.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'txtAA
        '
        Me.txtAA.Location = New System.Drawing.Point(258, 98)
        Me.txtAA.Name = "txtAA"
        Me.txtAA.Size = New System.Drawing.Size(110, 20)
        Me.txtAA.TabIndex = 11
        '
        'fraAI
        '
        Me.fraAI.Controls.Add(Me.txtAI)
        Me.fraAI.Location = New System.Drawing.Point(392, 6)
        Me.fraAI.Name = "fraAI"
        Me.fraAI.Size = New System.Drawing.Size(160, 52)
        Me.fraAI.TabIndex = 1
        Me.fraAI.TabStop = False
        Me.fraAI.Text = "AI"
        '
        'txtAI
        '
        Me.txtAI.Location = New System.Drawing.Point(10, 20)
        Me.txtAI.Name = "txtAI"
        Me.txtAI.ReadOnly = True
        Me.txtAI.Size = New System.Drawing.Size(100, 20)
        Me.txtAI.TabIndex = 0
        '
        'fraAM
        '
        Me.fraAM.Controls.Add(Me.radAM0)
        Me.fraAM.Controls.Add(Me.radAM1)
        Me.fraAM.Controls.Add(Me.radAM2)
        Me.fraAM.Controls.Add(Me.radAM3)
        Me.fraAM.Location = New System.Drawing.Point(392, 64)
        Me.fraAM.Name = "fraAM"
        Me.fraAM.Size = New System.Drawing.Size(160, 120)
        Me.fraAM.TabIndex = 2
        Me.fraAM.TabStop = False
        Me.fraAM.Text = "AM"
        '
        'radAM0
        '
        Me.radAM0.Location = New System.Drawing.Point(10, 20)
        Me.radAM0.Name = "radAM0"
        Me.radAM0.Size = New System.Drawing.Size(68, 20)
        Me.radAM0.TabIndex = 0
        Me.radAM0.Tag = "0"
        Me.radAM0.Text = "Mode 0"
        Me.radAM0.UseVisualStyleBackColor = True
        '
        'radAM1
        '
        Me.radAM1.Location = New System.Drawing.Point(10, 44)
        Me.radAM1.Name = "radAM1"
        Me.radAM1.Size = New System.Drawing.Size(68, 20)
        Me.radAM1.TabIndex = 1
        Me.radAM1.Tag = "1"
        Me.radAM1.Text = "Mode 1"
        Me.radAM1.UseVisualStyleBackColor = True
        '
        'radAM2
        '
        Me.radAM2.Location = New System.Drawing.Point(10, 68)
        Me.radAM2.Name = "radAM2"
        Me.radAM2.Size = New System.Drawing.Size(68, 20)
        Me.radAM2.TabIndex = 2
        Me.radAM2.Tag = "2"
        Me.radAM2.Text = "Mode 2"
        Me.radAM2.UseVisualStyleBackColor = True
        '
        'radAM3
        '
        Me.radAM3.Location = New System.Drawing.Point(10, 92)
        Me.radAM3.Name = "radAM3"
        Me.radAM3.Size = New System.Drawing.Size(68, 20)
        Me.radAM3.TabIndex = 3
        Me.radAM3.Tag = "3"
        Me.radAM3.Text = "Mode 3"
        Me.radAM3.UseVisualStyleBackColor = True
        '
        'tbgDeviceID
        '
        Me.tbgDeviceID.Controls.Add(Me.fraDevID)
        Me.tbgDeviceID.Controls.Add(Me.fraConfig1)
        Me.tbgDeviceID.Controls.Add(Me.fraPW)
        Me.tbgDeviceID.Controls.Add(Me.fraRestore)
        Me.tbgDeviceID.Location = New System.Drawing.Point(4, 22)
        Me.tbgDeviceID.Name = "tbgDeviceID"
        Me.tbgDeviceID.Padding = New System.Windows.Forms.Padding(3)
        Me.tbgDeviceID.Size = New System.Drawing.Size(986, 328)
        Me.tbgDeviceID.TabIndex = 4
        Me.tbgDeviceID.Text = "Device ID"
        Me.tbgDeviceID.UseVisualStyleBackColor = True
        '
        'fraDevID
        '
        Me.fraDevID.Controls.Add(Me.lblPN)
        Me.fraDevID.Controls.Add(Me.txtPartno)
        Me.fraDevID.Controls.Add(Me.lblSN)
        Me.fraDevID.Controls.Add(Me.txtSerNo)
        Me.fraDevID.Controls.Add(Me.lblFWVer)
        Me.fraDevID.Controls.Add(Me.txtFWVer)
        Me.fraDevID.Controls.Add(Me.lblHWVer)
        Me.fraDevID.Controls.Add(Me.txtHWVer)
        Me.fraDevID.Controls.Add(Me.lblBTver)
        Me.fraDevID.Controls.Add(Me.txtBTver)
        Me.fraDevID.Location = New System.Drawing.Point(6, 6)
        Me.fraDevID.Name = "fraDevID"
        Me.fraDevID.Size = New System.Drawing.Size(320, 156)
        Me.fraDevID.TabIndex = 0
        Me.fraDevID.TabStop = False
        Me.fraDevID.Text = "Device ID"
        '
        'lblPN
        '
        Me.lblPN.AutoSize = True
        Me.lblPN.Location = New System.Drawing.Point(8, 23)
        Me.lblPN.Name = "lblPN"
        Me.lblPN.TabIndex = 0
        Me.lblPN.Text = "Part number"
        '
        'txtPartno
        '
        Me.txtPartno.Location = New System.Drawing.Point(132, 20)
        Me.txtPartno.Name = "txtPartno"
        Me.txtPartno.ReadOnly = True
        Me.txtPartno.Size = New System.Drawing.Size(180, 20)
        Me.txtPartno.TabIndex = 1
        '
        'lblSN
        '
        Me.lblSN.AutoSize = True
        Me.lblSN.Location = New System.Drawing.Point(8, 49)
        Me.lblSN.Name = "lblSN"
        Me.lblSN.TabIndex = 2
        Me.lblSN.Text = "Serial number"
        '
        'txtSerNo
        '
        Me.txtSerNo.Location = New System.Drawing.Point(132, 46)
        Me.txtSerNo.Name = "txtSerNo"
        Me.txtSerNo.ReadOnly = True
        Me.txtSerNo.Size = New System.Drawing.Size(180, 20)
        Me.txtSerNo.TabIndex = 3
        '
        'lblFWVer
        '
        Me.lblFWVer.AutoSize = True
        Me.lblFWVer.Location = New System.Drawing.Point(8, 75)
        Me.lblFWVer.Name = "lblFWVer"
        Me.lblFWVer.TabIndex = 4
        Me.lblFWVer.Text = "Firmware version"
        '
        'txtFWVer
        '
        Me.txtFWVer.Location = New System.Drawing.Point(132, 72)
        Me.txtFWVer.Name = "txtFWVer"
        Me.txtFWVer.ReadOnly = True
        Me.txtFWVer.Size = New System.Drawing.Size(180, 20)
        Me.txtFWVer.TabIndex = 5
        '
        'lblHWVer
        '
        Me.lblHWVer.AutoSize = True
        Me.lblHWVer.Location = New System.Drawing.Point(8, 101)
        Me.lblHWVer.Name = "lblHWVer"
        Me.lblHWVer.TabIndex = 6
        Me.lblHWVer.Text = "Hardware version"
        '
        'txtHWVer
        '
        Me.txtHWVer.Location = New System.Drawing.Point(132, 98)
        Me.txtHWVer.Name = "txtHWVer"
        Me.txtHWVer.ReadOnly = True
        Me.txtHWVer.Size = New System.Drawing.Size(180, 20)
        Me.txtHWVer.TabIndex = 7
        '
        'lblBTver
        '
        Me.lblBTver.AutoSize = True
        Me.lblBTver.Location = New System.Drawing.Point(8, 127)
        Me.lblBTver.Name = "lblBTver"
        Me.lblBTver.TabIndex = 8
        Me.lblBTver.Text = "Boot loader version"
        '
        'txtBTver
        '
        Me.txtBTver.Location = New System.Drawing.Point(132, 124)
        Me.txtBTver.Name = "txtBTver"
        Me.txtBTver.ReadOnly = True
        Me.txtBTver.Size = New System.Drawing.Size(180, 20)
        Me.txtBTver.TabIndex = 9
        '
        'fraConfig1
        '
        Me.fraConfig1.Controls.Add(Me.Label4)
        Me.fraConfig1.Controls.Add(Me.txtBV)
        Me.fraConfig1.Controls.Add(Me.Label10)
        Me.fraConfig1.Controls.Add(Me.nupdnFX)
        Me.fraConfig1.Controls.Add(Me.txtFX)
        Me.fraConfig1.Controls.Add(Me.Label20)
        Me.fraConfig1.Controls.Add(Me.txtAV)
        Me.fraConfig1.Location = New System.Drawing.Point(6, 168)
        Me.fraConfig1.Name = "fraConfig1"
        Me.fraConfig1.Size = New System.Drawing.Size(320, 104)
        Me.fraConfig1.TabIndex = 1
        Me.fraConfig1.TabStop = False
        Me.fraConfig1.Text = "Versions and Direction"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(8, 23)
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "BV  Boot loader"
        '
        'txtBV
        '
        Me.txtBV.Location = New System.Drawing.Point(132, 20)
        Me.txtBV.Name = "txtBV"
        Me.txtBV.ReadOnly = True
        Me.txtBV.Size = New System.Drawing.Size(180, 20)
        Me.txtBV.TabIndex = 1
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(8, 49)
        Me.Label10.Name = "Label10"
        Me.Label10.TabIndex = 2
        Me.Label10.Text = "FX  Fix direction"
        '
        'nupdnFX
        '
        Me.nupdnFX.Location = New System.Drawing.Point(132, 46)
        Me.nupdnFX.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.nupdnFX.Name = "nupdnFX"
        Me.nupdnFX.Size = New System.Drawing.Size(50, 20)
        Me.nupdnFX.TabIndex = 3
        '
        'txtFX
        '
        Me.txtFX.Location = New System.Drawing.Point(188, 46)
        Me.txtFX.Name = "txtFX"
        Me.txtFX.ReadOnly = True
        Me.txtFX.Size = New System.Drawing.Size(124, 20)
        Me.txtFX.TabIndex = 4
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(8, 75)
        Me.Label20.Name = "Label20"
        Me.Label20.TabIndex = 5
        Me.Label20.Text = "AV  Asic version"
        '
        'txtAV
        '
        Me.txtAV.Location = New System.Drawing.Point(132, 72)
        Me.txtAV.Name = "txtAV"
        Me.txtAV.ReadOnly = True
        Me.txtAV.Size = New System.Drawing.Size(180, 20)
        Me.txtAV.TabIndex = 6
        '
        'fraPW
        '
        Me.fraPW.Controls.Add(Me.Label9)
        Me.fraPW.Controls.Add(Me.txtPWM1)
        Me.fraPW.Controls.Add(Me.Label71)
        Me.fraPW.Controls.Add(Me.txtPWM2)
        Me.fraPW.Controls.Add(Me.Label72)
        Me.fraPW.Controls.Add(Me.txtPWM3)
        Me.fraPW.Controls.Add(Me.Label73)
        Me.fraPW.Controls.Add(Me.txtPWM4)
        Me.fraPW.Location = New System.Drawing.Point(332, 6)
        Me.fraPW.Name = "fraPW"
        Me.fraPW.Size = New System.Drawing.Size(250, 130)
        Me.fraPW.TabIndex = 2
        Me.fraPW.TabStop = False
        Me.fraPW.Text = "PWM (PW)"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(8, 23)
        Me.Label9.Name = "Label9"
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "Mask"
        '
        'txtPWM1
        '
        Me.txtPWM1.Location = New System.Drawing.Point(92, 20)
        Me.txtPWM1.Name = "txtPWM1"
        Me.txtPWM1.Size = New System.Drawing.Size(100, 20)
        Me.txtPWM1.TabIndex = 1
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Location = New System.Drawing.Point(8, 49)
        Me.Label71.Name = "Label71"
        Me.Label71.TabIndex = 2
        Me.Label71.Text = "Period"
        '
        'txtPWM2
        '
        Me.txtPWM2.Location = New System.Drawing.Point(92, 46)
        Me.txtPWM2.Name = "txtPWM2"
        Me.txtPWM2.Size = New System.Drawing.Size(100, 20)
        Me.txtPWM2.TabIndex = 3
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Location = New System.Drawing.Point(8, 75)
        Me.Label72.Name = "Label72"
        Me.Label72.TabIndex = 4
        Me.Label72.Text = "Frequency"
        '
        'txtPWM3
        '
        Me.txtPWM3.Location = New System.Drawing.Point(92, 72)
        Me.txtPWM3.Name = "txtPWM3"
        Me.txtPWM3.Size = New System.Drawing.Size(100, 20)
        Me.txtPWM3.TabIndex = 5
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Location = New System.Drawing.Point(8, 101)
        Me.Label73.Name = "Label73"
        Me.Label73.TabIndex = 6
        Me.Label73.Text = "Control"
        '
        'txtPWM4
        '
        Me.txtPWM4.Location = New System.Drawing.Point(92, 98)
        Me.txtPWM4.Name = "txtPWM4"
        Me.txtPWM4.Size = New System.Drawing.Size(100, 20)
        Me.txtPWM4.TabIndex = 7
        '
        'fraRestore
        '
        Me.fraRestore.Controls.Add(Me.radRestoDef)
        Me.fraRestore.Controls.Add(Me.radRestoPrev)
        Me.fraRestore.Controls.Add(Me.cmdRestore)
        Me.fraRestore.Controls.Add(Me.txtDefaults)
        Me.fraRestore.Location = New System.Drawing.Point(588, 6)
        Me.fraRestore.Name = "fraRestore"
        Me.fraRestore.Size = New System.Drawing.Size(390, 310)
        Me.fraRestore.TabIndex = 3
        Me.fraRestore.TabStop = False
        Me.fraRestore.Text = "Restore"
        '
        'radRestoDef
        '
        Me.radRestoDef.Checked = True
        Me.radRestoDef.Location = New System.Drawing.Point(10, 20)
        Me.radRestoDef.Name = "radRestoDef"
        Me.radRestoDef.Size = New System.Drawing.Size(138, 20)
        Me.radRestoDef.TabIndex = 0
        Me.radRestoDef.TabStop = True
        Me.radRestoDef.Text = "Factory defaults"
        Me.radRestoDef.UseVisualStyleBackColor = True
        '
        'radRestoPrev
        '
        Me.radRestoPrev.Enabled = False
        Me.radRestoPrev.Location = New System.Drawing.Point(10, 44)
        Me.radRestoPrev.Name = "radRestoPrev"
        Me.radRestoPrev.Size = New System.Drawing.Size(131, 20)
        Me.radRestoPrev.TabIndex = 1
        Me.radRestoPrev.Text = "Previous values"
        Me.radRestoPrev.UseVisualStyleBackColor = True
        '
        'cmdRestore
        '
        Me.cmdRestore.Location = New System.Drawing.Point(280, 28)
        Me.cmdRestore.Name = "cmdRestore"
        Me.cmdRestore.Size = New System.Drawing.Size(100, 26)
        Me.cmdRestore.TabIndex = 2
        Me.cmdRestore.Text = "Restore"
        Me.cmdRestore.UseVisualStyleBackColor = True
        '
        'txtDefaults
        '
        Me.txtDefaults.Location = New System.Drawing.Point(10, 72)
        Me.txtDefaults.Name = "txtDefaults"
        Me.txtDefaults.ReadOnly = True
        Me.txtDefaults.Size = New System.Drawing.Size(370, 228)
        Me.txtDefaults.TabIndex = 3
        Me.txtDefaults.Text = ""
        '
        'tbgFactory
        '
        Me.tbgFactory.Controls.Add(Me.fraPWMft)
        Me.tbgFactory.Controls.Add(Me.fraENCft)
        Me.tbgFactory.Controls.Add(Me.fraSNft)
        Me.tbgFactory.Controls.Add(Me.fraPNft)
        Me.tbgFactory.Controls.Add(Me.fraOptionSet)
        Me.tbgFactory.Location = New System.Drawing.Point(4, 22)
        Me.tbgFactory.Name = "tbgFactory"
        Me.tbgFactory.Padding = New System.Windows.Forms.Padding(3)
        Me.tbgFactory.Size = New System.Drawing.Size(986, 328)
        Me.tbgFactory.TabIndex = 5
        Me.tbgFactory.Text = "Factory"
        Me.tbgFactory.UseVisualStyleBackColor = True
        '
        'fraPWMft
        '
        Me.fraPWMft.Controls.Add(Me.Label76)
        Me.fraPWMft.Controls.Add(Me.txtMSKft)
        Me.fraPWMft.Controls.Add(Me.Label77)
        Me.fraPWMft.Controls.Add(Me.txtPERft)
        Me.fraPWMft.Controls.Add(Me.Label78)
        Me.fraPWMft.Controls.Add(Me.txtFRQft)
        Me.fraPWMft.Controls.Add(Me.Label79)
        Me.fraPWMft.Controls.Add(Me.txtCTLft)
        Me.fraPWMft.Location = New System.Drawing.Point(6, 6)
        Me.fraPWMft.Name = "fraPWMft"
        Me.fraPWMft.Size = New System.Drawing.Size(250, 130)
        Me.fraPWMft.TabIndex = 0
        Me.fraPWMft.TabStop = False
        Me.fraPWMft.Text = "PWM"
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Location = New System.Drawing.Point(8, 23)
        Me.Label76.Name = "Label76"
        Me.Label76.TabIndex = 0
        Me.Label76.Text = "Mask"
        '
        'txtMSKft
        '
        Me.txtMSKft.Location = New System.Drawing.Point(92, 20)
        Me.txtMSKft.Name = "txtMSKft"
        Me.txtMSKft.Size = New System.Drawing.Size(100, 20)
        Me.txtMSKft.TabIndex = 1
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.Location = New System.Drawing.Point(8, 49)
        Me.Label77.Name = "Label77"
        Me.Label77.TabIndex = 2
        Me.Label77.Text = "Period"
        '
        'txtPERft
        '
        Me.txtPERft.Location = New System.Drawing.Point(92, 46)
        Me.txtPERft.Name = "txtPERft"
        Me.txtPERft.Size = New System.Drawing.Size(100, 20)
        Me.txtPERft.TabIndex = 3
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.Location = New System.Drawing.Point(8, 75)
        Me.Label78.Name = "Label78"
        Me.Label78.TabIndex = 4
        Me.Label78.Text = "Frequency"
        '
        'txtFRQft
        '
        Me.txtFRQft.Location = New System.Drawing.Point(92, 72)
        Me.txtFRQft.Name = "txtFRQft"
        Me.txtFRQft.Size = New System.Drawing.Size(100, 20)
        Me.txtFRQft.TabIndex = 5
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.Location = New System.Drawing.Point(8, 101)
        Me.Label79.Name = "Label79"
        Me.Label79.TabIndex = 6
        Me.Label79.Text = "Control"
        '
        'txtCTLft
        '
        Me.txtCTLft.Location = New System.Drawing.Point(92, 98)
        Me.txtCTLft.Name = "txtCTLft"
        Me.txtCTLft.Size = New System.Drawing.Size(100, 20)
        Me.txtCTLft.TabIndex = 7
        '
        'fraENCft
        '
        Me.fraENCft.Controls.Add(Me.txtENClineFT)
        Me.fraENCft.Location = New System.Drawing.Point(262, 6)
        Me.fraENCft.Name = "fraENCft"
        Me.fraENCft.Size = New System.Drawing.Size(200, 52)
        Me.fraENCft.TabIndex = 1
        Me.fraENCft.TabStop = False
        Me.fraENCft.Text = "Encoder Lines (EL)"
        '
        'txtENClineFT
        '
        Me.txtENClineFT.Location = New System.Drawing.Point(10, 20)
        Me.txtENClineFT.Name = "txtENClineFT"
        Me.txtENClineFT.Size = New System.Drawing.Size(100, 20)
        Me.txtENClineFT.TabIndex = 0
        '
        'fraSNft
        '
        Me.fraSNft.Controls.Add(Me.txtSNft)
        Me.fraSNft.Location = New System.Drawing.Point(262, 64)
        Me.fraSNft.Name = "fraSNft"
        Me.fraSNft.Size = New System.Drawing.Size(200, 52)
        Me.fraSNft.TabIndex = 2
        Me.fraSNft.TabStop = False
        Me.fraSNft.Text = "Serial Number (SN)"
        '
        'txtSNft
        '
        Me.txtSNft.Location = New System.Drawing.Point(10, 20)
        Me.txtSNft.Name = "txtSNft"
        Me.txtSNft.Size = New System.Drawing.Size(180, 20)
        Me.txtSNft.TabIndex = 0
        '
        'fraPNft
        '
        Me.fraPNft.Controls.Add(Me.txtPNft)
        Me.fraPNft.Location = New System.Drawing.Point(262, 122)
        Me.fraPNft.Name = "fraPNft"
        Me.fraPNft.Size = New System.Drawing.Size(200, 52)
        Me.fraPNft.TabIndex = 3
        Me.fraPNft.TabStop = False
        Me.fraPNft.Text = "Part Number (PN)"
        '
        'txtPNft
        '
        Me.txtPNft.Location = New System.Drawing.Point(10, 20)
        Me.txtPNft.Name = "txtPNft"
        Me.txtPNft.Size = New System.Drawing.Size(180, 20)
        Me.txtPNft.TabIndex = 0
        '
        'fraOptionSet
        '
        Me.fraOptionSet.Controls.Add(Me.Label74)
        Me.fraOptionSet.Controls.Add(Me.txtOpt1)
        Me.fraOptionSet.Controls.Add(Me.txtOpt2)
        Me.fraOptionSet.Controls.Add(Me.txtOpt3)
        Me.fraOptionSet.Controls.Add(Me.Label75)
        Me.fraOptionSet.Controls.Add(Me.txtUnlock)
        Me.fraOptionSet.Controls.Add(Me.cmdUnLock)
        Me.fraOptionSet.Location = New System.Drawing.Point(468, 6)
        Me.fraOptionSet.Name = "fraOptionSet"
        Me.fraOptionSet.Size = New System.Drawing.Size(300, 110)
        Me.fraOptionSet.TabIndex = 4
        Me.fraOptionSet.TabStop = False
        Me.fraOptionSet.Text = "Option Set"
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Location = New System.Drawing.Point(8, 23)
        Me.Label74.Name = "Label74"
        Me.Label74.TabIndex = 0
        Me.Label74.Text = "Options"
        '
        'txtOpt1
        '
        Me.txtOpt1.Location = New System.Drawing.Point(90, 20)
        Me.txtOpt1.Name = "txtOpt1"
        Me.txtOpt1.Size = New System.Drawing.Size(50, 20)
        Me.txtOpt1.TabIndex = 1
        '
        'txtOpt2
        '
        Me.txtOpt2.Location = New System.Drawing.Point(146, 20)
        Me.txtOpt2.Name = "txtOpt2"
        Me.txtOpt2.Size = New System.Drawing.Size(50, 20)
        Me.txtOpt2.TabIndex = 2
        '
        'txtOpt3
        '
        Me.txtOpt3.Location = New System.Drawing.Point(202, 20)
        Me.txtOpt3.Name = "txtOpt3"
        Me.txtOpt3.Size = New System.Drawing.Size(50, 20)
        Me.txtOpt3.TabIndex = 3
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Location = New System.Drawing.Point(8, 55)
        Me.Label75.Name = "Label75"
        Me.Label75.TabIndex = 4
        Me.Label75.Text = "Unlock code"
        '
        'txtUnlock
        '
        Me.txtUnlock.Location = New System.Drawing.Point(90, 52)
        Me.txtUnlock.Name = "txtUnlock"
        Me.txtUnlock.Size = New System.Drawing.Size(106, 20)
        Me.txtUnlock.TabIndex = 5
        '
        'cmdUnLock
        '
        Me.cmdUnLock.Location = New System.Drawing.Point(202, 50)
        Me.cmdUnLock.Name = "cmdUnLock"
        Me.cmdUnLock.Size = New System.Drawing.Size(80, 24)
        Me.cmdUnLock.TabIndex = 6
        Me.cmdUnLock.Text = "Unlock"
        Me.cmdUnLock.UseVisualStyleBackColor = True
        '
        'fraBasic
        '
        Me.fraBasic.Controls.Add(Me.lblHTb)
        Me.fraBasic.Controls.Add(Me.nupdnHTb)
        Me.fraBasic.Controls.Add(Me.txtHTb)
        Me.fraBasic.Controls.Add(Me.lblHCb)
        Me.fraBasic.Controls.Add(Me.nupdnHCb)
        Me.fraBasic.Controls.Add(Me.txtHCb)
        Me.fraBasic.Controls.Add(Me.lblRCb)
        Me.fraBasic.Controls.Add(Me.nupdnRCb)
        Me.fraBasic.Controls.Add(Me.txtRCb)
        Me.fraBasic.Controls.Add(Me.lblMSELb)
        Me.fraBasic.Controls.Add(Me.nupdnMSELb)
        Me.fraBasic.Controls.Add(Me.txtMSELb)
        Me.fraBasic.Controls.Add(Me.lblEAb)
        Me.fraBasic.Controls.Add(Me.nupdnEAb)
        Me.fraBasic.Controls.Add(Me.txtEAb)
        Me.fraBasic.Controls.Add(Me.lblFMb)
        Me.fraBasic.Controls.Add(Me.nupdnFMb)
        Me.fraBasic.Controls.Add(Me.txtFMb)
        Me.fraBasic.Controls.Add(Me.lblCMb)
        Me.fraBasic.Controls.Add(Me.nupdnCMb)
        Me.fraBasic.Controls.Add(Me.txtCMb)
        Me.fraBasic.Controls.Add(Me.lblFEb)
        Me.fraBasic.Controls.Add(Me.nupdnFEb)
        Me.fraBasic.Controls.Add(Me.txtFEb)
        Me.fraBasic.Controls.Add(Me.fraCIb)
        Me.fraBasic.Controls.Add(Me.cmdFDb)
        Me.fraBasic.Location = New System.Drawing.Point(12, 139)
        Me.fraBasic.Name = "fraBasic"
        Me.fraBasic.Size = New System.Drawing.Size(466, 329)
        Me.fraBasic.TabIndex = 1
        Me.fraBasic.TabStop = False
        Me.fraBasic.Text = "Basic Settings"
        '
        'lblHTb
        '
        Me.lblHTb.AutoSize = True
        Me.lblHTb.Location = New System.Drawing.Point(10, 25)
        Me.lblHTb.Name = "lblHTb"
        Me.lblHTb.TabIndex = 0
        Me.lblHTb.Text = "HT  Hold current delay (mS)"
        '
        'nupdnHTb
        '
        Me.nupdnHTb.Location = New System.Drawing.Point(194, 22)
        Me.nupdnHTb.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.nupdnHTb.Name = "nupdnHTb"
        Me.nupdnHTb.Size = New System.Drawing.Size(90, 20)
        Me.nupdnHTb.TabIndex = 1
        '
        'txtHTb
        '
        Me.txtHTb.Location = New System.Drawing.Point(290, 22)
        Me.txtHTb.Name = "txtHTb"
        Me.txtHTb.ReadOnly = True
        Me.txtHTb.Size = New System.Drawing.Size(165, 20)
        Me.txtHTb.TabIndex = 2
        '
        'lblHCb
        '
        Me.lblHCb.AutoSize = True
        Me.lblHCb.Location = New System.Drawing.Point(10, 53)
        Me.lblHCb.Name = "lblHCb"
        Me.lblHCb.TabIndex = 3
        Me.lblHCb.Text = "HC  Hold current %"
        '
        'nupdnHCb
        '
        Me.nupdnHCb.Location = New System.Drawing.Point(194, 50)
        Me.nupdnHCb.Maximum = New Decimal(New Integer() {100, 0, 0, 0})
        Me.nupdnHCb.Name = "nupdnHCb"
        Me.nupdnHCb.Size = New System.Drawing.Size(90, 20)
        Me.nupdnHCb.TabIndex = 4
        '
        'txtHCb
        '
        Me.txtHCb.Location = New System.Drawing.Point(290, 50)
        Me.txtHCb.Name = "txtHCb"
        Me.txtHCb.ReadOnly = True
        Me.txtHCb.Size = New System.Drawing.Size(165, 20)
        Me.txtHCb.TabIndex = 5
        '
        'lblRCb
        '
        Me.lblRCb.AutoSize = True
        Me.lblRCb.Location = New System.Drawing.Point(10, 81)
        Me.lblRCb.Name = "lblRCb"
        Me.lblRCb.TabIndex = 6
        Me.lblRCb.Text = "RC  Run current %"
        '
        'nupdnRCb
        '
        Me.nupdnRCb.Location = New System.Drawing.Point(194, 78)
        Me.nupdnRCb.Maximum = New Decimal(New Integer() {100, 0, 0, 0})
        Me.nupdnRCb.Name = "nupdnRCb"
        Me.nupdnRCb.Size = New System.Drawing.Size(90, 20)
        Me.nupdnRCb.TabIndex = 7
        '
        'txtRCb
        '
        Me.txtRCb.Location = New System.Drawing.Point(290, 78)
        Me.txtRCb.Name = "txtRCb"
        Me.txtRCb.ReadOnly = True
        Me.txtRCb.Size = New System.Drawing.Size(165, 20)
        Me.txtRCb.TabIndex = 8
        '
        'lblMSELb
        '
        Me.lblMSELb.AutoSize = True
        Me.lblMSELb.Location = New System.Drawing.Point(10, 109)
        Me.lblMSELb.Name = "lblMSELb"
        Me.lblMSELb.TabIndex = 9
        Me.lblMSELb.Text = "MS  Microstep resolution"
        '
        'nupdnMSELb
        '
        Me.nupdnMSELb.Location = New System.Drawing.Point(194, 106)
        Me.nupdnMSELb.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.nupdnMSELb.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nupdnMSELb.Name = "nupdnMSELb"
        Me.nupdnMSELb.Size = New System.Drawing.Size(90, 20)
        Me.nupdnMSELb.TabIndex = 10
        Me.nupdnMSELb.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'txtMSELb
        '
        Me.txtMSELb.Location = New System.Drawing.Point(290, 106)
        Me.txtMSELb.Name = "txtMSELb"
        Me.txtMSELb.ReadOnly = True
        Me.txtMSELb.Size = New System.Drawing.Size(165, 20)
        Me.txtMSELb.TabIndex = 11
        '
        'lblEAb
        '
        Me.lblEAb.AutoSize = True
        Me.lblEAb.Location = New System.Drawing.Point(10, 137)
        Me.lblEAb.Name = "lblEAb"
        Me.lblEAb.TabIndex = 12
        Me.lblEAb.Text = "EA  Enable active"
        '
        'nupdnEAb
        '
        Me.nupdnEAb.Location = New System.Drawing.Point(194, 134)
        Me.nupdnEAb.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nupdnEAb.Name = "nupdnEAb"
        Me.nupdnEAb.Size = New System.Drawing.Size(90, 20)
        Me.nupdnEAb.TabIndex = 13
        '
        'txtEAb
        '
        Me.txtEAb.Location = New System.Drawing.Point(290, 134)
        Me.txtEAb.Name = "txtEAb"
        Me.txtEAb.ReadOnly = True
        Me.txtEAb.Size = New System.Drawing.Size(165, 20)
        Me.txtEAb.TabIndex = 14
        '
        'lblFMb
        '
        Me.lblFMb.AutoSize = True
        Me.lblFMb.Location = New System.Drawing.Point(10, 165)
        Me.lblFMb.Name = "lblFMb"
        Me.lblFMb.TabIndex = 15
        Me.lblFMb.Text = "FM  Step/Dir filter"
        '
        'nupdnFMb
        '
        Me.nupdnFMb.Location = New System.Drawing.Point(194, 162)
        Me.nupdnFMb.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nupdnFMb.Name = "nupdnFMb"
        Me.nupdnFMb.Size = New System.Drawing.Size(90, 20)
        Me.nupdnFMb.TabIndex = 16
        '
        'txtFMb
        '
        Me.txtFMb.Location = New System.Drawing.Point(290, 162)
        Me.txtFMb.Name = "txtFMb"
        Me.txtFMb.ReadOnly = True
        Me.txtFMb.Size = New System.Drawing.Size(165, 20)
        Me.txtFMb.TabIndex = 17
        '
        'lblCMb
        '
        Me.lblCMb.AutoSize = True
        Me.lblCMb.Location = New System.Drawing.Point(10, 193)
        Me.lblCMb.Name = "lblCMb"
        Me.lblCMb.TabIndex = 18
        Me.lblCMb.Text = "CM"
        '
        'nupdnCMb
        '
        Me.nupdnCMb.Location = New System.Drawing.Point(194, 190)
        Me.nupdnCMb.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nupdnCMb.Name = "nupdnCMb"
        Me.nupdnCMb.Size = New System.Drawing.Size(90, 20)
        Me.nupdnCMb.TabIndex = 19
        '
        'txtCMb
        '
        Me.txtCMb.Location = New System.Drawing.Point(290, 190)
        Me.txtCMb.Name = "txtCMb"
        Me.txtCMb.ReadOnly = True
        Me.txtCMb.Size = New System.Drawing.Size(165, 20)
        Me.txtCMb.TabIndex = 20
        '
        'lblFEb
        '
        Me.lblFEb.AutoSize = True
        Me.lblFEb.Location = New System.Drawing.Point(10, 221)
        Me.lblFEb.Name = "lblFEb"
        Me.lblFEb.TabIndex = 21
        Me.lblFEb.Text = "FE  Enable filter (mS)"
        '
        'nupdnFEb
        '
        Me.nupdnFEb.Location = New System.Drawing.Point(194, 218)
        Me.nupdnFEb.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nupdnFEb.Name = "nupdnFEb"
        Me.nupdnFEb.Size = New System.Drawing.Size(90, 20)
        Me.nupdnFEb.TabIndex = 22
        '
        'txtFEb
        '
        Me.txtFEb.Location = New System.Drawing.Point(290, 218)
        Me.txtFEb.Name = "txtFEb"
        Me.txtFEb.ReadOnly = True
        Me.txtFEb.Size = New System.Drawing.Size(165, 20)
        Me.txtFEb.TabIndex = 23
        '
        'fraCIb
        '
        Me.fraCIb.Controls.Add(Me.chkCI1b)
        Me.fraCIb.Controls.Add(Me.chkCI2b)
        Me.fraCIb.Location = New System.Drawing.Point(10, 250)
        Me.fraCIb.Name = "fraCIb"
        Me.fraCIb.Size = New System.Drawing.Size(200, 66)
        Me.fraCIb.TabIndex = 24
        Me.fraCIb.TabStop = False
        Me.fraCIb.Text = "CI"
        '
        'chkCI1b
        '
        Me.chkCI1b.Location = New System.Drawing.Point(10, 20)
        Me.chkCI1b.Name = "chkCI1b"
        Me.chkCI1b.Size = New System.Drawing.Size(54, 20)
        Me.chkCI1b.TabIndex = 0
        Me.chkCI1b.Tag = "1"
        Me.chkCI1b.Text = "CI 1"
        Me.chkCI1b.UseVisualStyleBackColor = True
        '
        'chkCI2b
        '
        Me.chkCI2b.Location = New System.Drawing.Point(10, 42)
        Me.chkCI2b.Name = "chkCI2b"
        Me.chkCI2b.Size = New System.Drawing.Size(54, 20)
        Me.chkCI2b.TabIndex = 1
        Me.chkCI2b.Tag = "2"
        Me.chkCI2b.Text = "CI 2"
        Me.chkCI2b.UseVisualStyleBackColor = True
        '
        'cmdFDb
        '
        Me.cmdFDb.Location = New System.Drawing.Point(230, 270)
        Me.cmdFDb.Name = "cmdFDb"
        Me.cmdFDb.Size = New System.Drawing.Size(226, 30)
        Me.cmdFDb.TabIndex = 25
        Me.cmdFDb.Text = "Restore Application Defaults"
        Me.cmdFDb.UseVisualStyleBackColor = True
        '
        'fraDevIDb
        '
        Me.fraDevIDb.Controls.Add(Me.lblPNb)
        Me.fraDevIDb.Controls.Add(Me.txtPartnoB)
        Me.fraDevIDb.Controls.Add(Me.lblSNb)
        Me.fraDevIDb.Controls.Add(Me.txtSerNoB)
        Me.fraDevIDb.Controls.Add(Me.lblFWVerB)
        Me.fraDevIDb.Controls.Add(Me.txtFWVerB)
        Me.fraDevIDb.Controls.Add(Me.lblHWVerB)
        Me.fraDevIDb.Controls.Add(Me.txtHWVerB)
        Me.fraDevIDb.Location = New System.Drawing.Point(511, 139)
        Me.fraDevIDb.Name = "fraDevIDb"
        Me.fraDevIDb.Size = New System.Drawing.Size(466, 163)
        Me.fraDevIDb.TabIndex = 2
        Me.fraDevIDb.TabStop = False
        Me.fraDevIDb.Text = "Device ID"
        '
        'lblPNb
        '
        Me.lblPNb.AutoSize = True
        Me.lblPNb.Location = New System.Drawing.Point(10, 27)
        Me.lblPNb.Name = "lblPNb"
        Me.lblPNb.TabIndex = 0
        Me.lblPNb.Text = "Part number"
        '
        'txtPartnoB
        '
        Me.txtPartnoB.Location = New System.Drawing.Point(154, 24)
        Me.txtPartnoB.Name = "txtPartnoB"
        Me.txtPartnoB.ReadOnly = True
        Me.txtPartnoB.Size = New System.Drawing.Size(300, 20)
        Me.txtPartnoB.TabIndex = 1
        '
        'lblSNb
        '
        Me.lblSNb.AutoSize = True
        Me.lblSNb.Location = New System.Drawing.Point(10, 57)
        Me.lblSNb.Name = "lblSNb"
        Me.lblSNb.TabIndex = 2
        Me.lblSNb.Text = "Serial number"
        '
        'txtSerNoB
        '
        Me.txtSerNoB.Location = New System.Drawing.Point(154, 54)
        Me.txtSerNoB.Name = "txtSerNoB"
        Me.txtSerNoB.ReadOnly = True
        Me.txtSerNoB.Size = New System.Drawing.Size(300, 20)
        Me.txtSerNoB.TabIndex = 3
        '
        'lblFWVerB
        '
        Me.lblFWVerB.AutoSize = True
        Me.lblFWVerB.Location = New System.Drawing.Point(10, 87)
        Me.lblFWVerB.Name = "lblFWVerB"
        Me.lblFWVerB.TabIndex = 4
        Me.lblFWVerB.Text = "Firmware version"
        '
        'txtFWVerB
        '
        Me.txtFWVerB.Location = New System.Drawing.Point(154, 84)
        Me.txtFWVerB.Name = "txtFWVerB"
        Me.txtFWVerB.ReadOnly = True
        Me.txtFWVerB.Size = New System.Drawing.Size(300, 20)
        Me.txtFWVerB.TabIndex = 5
        '
        'lblHWVerB
        '
        Me.lblHWVerB.AutoSize = True
        Me.lblHWVerB.Location = New System.Drawing.Point(10, 117)
        Me.lblHWVerB.Name = "lblHWVerB"
        Me.lblHWVerB.TabIndex = 6
        Me.lblHWVerB.Text = "Hardware version"
        '
        'txtHWVerB
        '
        Me.txtHWVerB.Location = New System.Drawing.Point(154, 114)
        Me.txtHWVerB.Name = "txtHWVerB"
        Me.txtHWVerB.ReadOnly = True
        Me.txtHWVerB.Size = New System.Drawing.Size(300, 20)
        Me.txtHWVerB.TabIndex = 7
        '
        'fraError
        '
        Me.fraError.Controls.Add(Me.Label47)
        Me.fraError.Controls.Add(Me.txtER)
        Me.fraError.Controls.Add(Me.cmdERreset)
        Me.fraError.Controls.Add(Me.Label17)
        Me.fraError.Controls.Add(Me.txtIT)
        Me.fraError.Controls.Add(Me.Label48)
        Me.fraError.Controls.Add(Me.txtIT2)
        Me.fraError.Controls.Add(Me.lblSupply)
        Me.fraError.Controls.Add(Me.txtVT)
        Me.fraError.Location = New System.Drawing.Point(790, 52)
        Me.fraError.Name = "fraError"
        Me.fraError.Size = New System.Drawing.Size(216, 84)
        Me.fraError.TabIndex = 3
        Me.fraError.TabStop = False
        Me.fraError.Text = "Fault"
        Me.fraError.Visible = False
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(6, 19)
        Me.Label47.Name = "Label47"
        Me.Label47.TabIndex = 0
        Me.Label47.Text = "ER"
        '
        'txtER
        '
        Me.txtER.Location = New System.Drawing.Point(34, 16)
        Me.txtER.Name = "txtER"
        Me.txtER.ReadOnly = True
        Me.txtER.Size = New System.Drawing.Size(50, 20)
        Me.txtER.TabIndex = 1
        '
        'cmdERreset
        '
        Me.cmdERreset.Location = New System.Drawing.Point(90, 15)
        Me.cmdERreset.Name = "cmdERreset"
        Me.cmdERreset.Size = New System.Drawing.Size(60, 22)
        Me.cmdERreset.TabIndex = 2
        Me.cmdERreset.Text = "Reset"
        Me.cmdERreset.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(6, 41)
        Me.Label17.Name = "Label17"
        Me.Label17.TabIndex = 3
        Me.Label17.Text = "IT"
        '
        'txtIT
        '
        Me.txtIT.Location = New System.Drawing.Point(34, 38)
        Me.txtIT.Name = "txtIT"
        Me.txtIT.ReadOnly = True
        Me.txtIT.Size = New System.Drawing.Size(50, 20)
        Me.txtIT.TabIndex = 4
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(90, 41)
        Me.Label48.Name = "Label48"
        Me.Label48.TabIndex = 5
        Me.Label48.Text = "IT2"
        '
        'txtIT2
        '
        Me.txtIT2.Location = New System.Drawing.Point(120, 38)
        Me.txtIT2.Name = "txtIT2"
        Me.txtIT2.ReadOnly = True
        Me.txtIT2.Size = New System.Drawing.Size(50, 20)
        Me.txtIT2.TabIndex = 6
        '
        'lblSupply
        '
        Me.lblSupply.AutoSize = True
        Me.lblSupply.Location = New System.Drawing.Point(6, 63)
        Me.lblSupply.Name = "lblSupply"
        Me.lblSupply.TabIndex = 7
        Me.lblSupply.Text = "VT"
        '
        'txtVT
        '
        Me.txtVT.Location = New System.Drawing.Point(34, 60)
        Me.txtVT.Name = "txtVT"
        Me.txtVT.ReadOnly = True
        Me.txtVT.Size = New System.Drawing.Size(80, 20)
        Me.txtVT.TabIndex = 8
        '
        'fraMain
        '
        Me.fraMain.Controls.Add(Me.cboPort)
        Me.fraMain.Controls.Add(Me.cmdFindCom)
        Me.fraMain.Controls.Add(Me.zzzlblDebug)
        Me.fraMain.Controls.Add(Me.cmdRecall)
        Me.fraMain.Controls.Add(Me.cmdSet)
        Me.fraMain.Controls.Add(Me.cmdAppDefs)
        Me.fraMain.Controls.Add(Me.chkPScan)
        Me.fraMain.Controls.Add(Me.lblSVdisabled)
        Me.fraMain.Controls.Add(Me.lblDebug)
        Me.fraMain.Controls.Add(Me.lblDLstatus)
        Me.fraMain.Controls.Add(Me.ssbProgBar)
        Me.fraMain.Controls.Add(Me.fraAppSelect)
        Me.fraMain.Location = New System.Drawing.Point(12, 52)
        Me.fraMain.Name = "fraMain"
        Me.fraMain.Size = New System.Drawing.Size(770, 84)
        Me.fraMain.TabIndex = 4
        Me.fraMain.TabStop = False
        Me.fraMain.Text = "CyriRio"
        '
        'cboPort
        '
        Me.cboPort.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPort.FormattingEnabled = True
        Me.cboPort.Location = New System.Drawing.Point(8, 16)
        Me.cboPort.Name = "cboPort"
        Me.cboPort.Size = New System.Drawing.Size(110, 21)
        Me.cboPort.TabIndex = 0
        '
        'cmdFindCom
        '
        Me.cmdFindCom.Location = New System.Drawing.Point(8, 38)
        Me.cmdFindCom.Name = "cmdFindCom"
        Me.cmdFindCom.Size = New System.Drawing.Size(110, 22)
        Me.cmdFindCom.TabIndex = 1
        Me.cmdFindCom.Text = "Find Com"
        Me.cmdFindCom.UseVisualStyleBackColor = True
        '
        'zzzlblDebug
        '
        Me.zzzlblDebug.Location = New System.Drawing.Point(8, 60)
        Me.zzzlblDebug.Name = "zzzlblDebug"
        Me.zzzlblDebug.Size = New System.Drawing.Size(60, 22)
        Me.zzzlblDebug.TabIndex = 2
        Me.zzzlblDebug.Text = "Debug"
        Me.zzzlblDebug.UseVisualStyleBackColor = True
        '
        'cmdRecall
        '
        Me.cmdRecall.Location = New System.Drawing.Point(124, 14)
        Me.cmdRecall.Name = "cmdRecall"
        Me.cmdRecall.Size = New System.Drawing.Size(100, 22)
        Me.cmdRecall.TabIndex = 3
        Me.cmdRecall.Text = "Read"
        Me.cmdRecall.UseVisualStyleBackColor = True
        '
        'cmdSet
        '
        Me.cmdSet.Location = New System.Drawing.Point(124, 38)
        Me.cmdSet.Name = "cmdSet"
        Me.cmdSet.Size = New System.Drawing.Size(100, 22)
        Me.cmdSet.TabIndex = 4
        Me.cmdSet.Text = "Set"
        Me.cmdSet.UseVisualStyleBackColor = True
        '
        'cmdAppDefs
        '
        Me.cmdAppDefs.Location = New System.Drawing.Point(124, 60)
        Me.cmdAppDefs.Name = "cmdAppDefs"
        Me.cmdAppDefs.Size = New System.Drawing.Size(100, 22)
        Me.cmdAppDefs.TabIndex = 5
        Me.cmdAppDefs.Text = "App. Defaults"
        Me.cmdAppDefs.UseVisualStyleBackColor = True
        '
        'chkPScan
        '
        Me.chkPScan.Location = New System.Drawing.Point(232, 15)
        Me.chkPScan.Name = "chkPScan"
        Me.chkPScan.Size = New System.Drawing.Size(124, 20)
        Me.chkPScan.TabIndex = 6
        Me.chkPScan.Text = "Parameter Scan"
        Me.chkPScan.UseVisualStyleBackColor = True
        '
        'lblSVdisabled
        '
        Me.lblSVdisabled.AutoSize = True
        Me.lblSVdisabled.ForeColor = System.Drawing.Color.Red
        Me.lblSVdisabled.Location = New System.Drawing.Point(232, 42)
        Me.lblSVdisabled.Name = "lblSVdisabled"
        Me.lblSVdisabled.TabIndex = 7
        Me.lblSVdisabled.Text = "Save (SV) disabled"
        Me.lblSVdisabled.Visible = False
        '
        'lblDebug
        '
        Me.lblDebug.Location = New System.Drawing.Point(232, 64)
        Me.lblDebug.Name = "lblDebug"
        Me.lblDebug.Size = New System.Drawing.Size(264, 16)
        Me.lblDebug.TabIndex = 8
        '
        'lblDLstatus
        '
        Me.lblDLstatus.Location = New System.Drawing.Point(362, 18)
        Me.lblDLstatus.Name = "lblDLstatus"
        Me.lblDLstatus.Size = New System.Drawing.Size(134, 16)
        Me.lblDLstatus.TabIndex = 9
        Me.lblDLstatus.Text = "Status: Ready"
        '
        'ssbProgBar
        '
        Me.ssbProgBar.Location = New System.Drawing.Point(362, 40)
        Me.ssbProgBar.Name = "ssbProgBar"
        Me.ssbProgBar.Size = New System.Drawing.Size(134, 16)
        Me.ssbProgBar.TabIndex = 10
        Me.ssbProgBar.Visible = False
        '
        'fraAppSelect
        '
        Me.fraAppSelect.Controls.Add(Me.lblApplication)
        Me.fraAppSelect.Controls.Add(Me.nupdnApp)
        Me.fraAppSelect.Controls.Add(Me.txtApp)
        Me.fraAppSelect.Controls.Add(Me.radBasicMode)
        Me.fraAppSelect.Controls.Add(Me.radAdvancedMode)
        Me.fraAppSelect.Controls.Add(Me.cmdLoadAp)
        Me.fraAppSelect.Location = New System.Drawing.Point(502, 8)
        Me.fraAppSelect.Name = "fraAppSelect"
        Me.fraAppSelect.Size = New System.Drawing.Size(262, 72)
        Me.fraAppSelect.TabIndex = 11
        Me.fraAppSelect.TabStop = False
        Me.fraAppSelect.Text = "Application"
        '
        'lblApplication
        '
        Me.lblApplication.AutoSize = True
        Me.lblApplication.Location = New System.Drawing.Point(6, 21)
        Me.lblApplication.Name = "lblApplication"
        Me.lblApplication.TabIndex = 0
        Me.lblApplication.Text = "Application"
        '
        'nupdnApp
        '
        Me.nupdnApp.Location = New System.Drawing.Point(76, 18)
        Me.nupdnApp.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.nupdnApp.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nupdnApp.Name = "nupdnApp"
        Me.nupdnApp.Size = New System.Drawing.Size(40, 20)
        Me.nupdnApp.TabIndex = 1
        Me.nupdnApp.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'txtApp
        '
        Me.txtApp.Location = New System.Drawing.Point(122, 18)
        Me.txtApp.Name = "txtApp"
        Me.txtApp.ReadOnly = True
        Me.txtApp.Size = New System.Drawing.Size(134, 20)
        Me.txtApp.TabIndex = 2
        '
        'radBasicMode
        '
        Me.radBasicMode.Checked = True
        Me.radBasicMode.Location = New System.Drawing.Point(6, 44)
        Me.radBasicMode.Name = "radBasicMode"
        Me.radBasicMode.Size = New System.Drawing.Size(61, 20)
        Me.radBasicMode.TabIndex = 3
        Me.radBasicMode.TabStop = True
        Me.radBasicMode.Text = "Basic"
        Me.radBasicMode.UseVisualStyleBackColor = True
        '
        'radAdvancedMode
        '
        Me.radAdvancedMode.Location = New System.Drawing.Point(76, 44)
        Me.radAdvancedMode.Name = "radAdvancedMode"
        Me.radAdvancedMode.Size = New System.Drawing.Size(82, 20)
        Me.radAdvancedMode.TabIndex = 4
        Me.radAdvancedMode.Text = "Advanced"
        Me.radAdvancedMode.UseVisualStyleBackColor = True
        '
        'cmdLoadAp
        '
        Me.cmdLoadAp.Location = New System.Drawing.Point(180, 42)
        Me.cmdLoadAp.Name = "cmdLoadAp"
        Me.cmdLoadAp.Size = New System.Drawing.Size(76, 24)
        Me.cmdLoadAp.TabIndex = 5
        Me.cmdLoadAp.Text = "Load App"
        Me.cmdLoadAp.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.tsslblBaud, Me.ToolStripStatusLabel2, Me.tsslblComStat, Me.tsslblPic, Me.tsslCyriRioStat, Me.ToolStripStatusLabel3, Me.tsslHartBeatInd})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 500)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1018, 22)
        Me.StatusStrip1.TabIndex = 7
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Text = "Port:"
        '
        'tsslblBaud
        '
        Me.tsslblBaud.Name = "tsslblBaud"
        Me.tsslblBaud.Text = ""
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Text = "|"
        '
        'tsslblComStat
        '
        Me.tsslblComStat.Name = "tsslblComStat"
        Me.tsslblComStat.Text = "Closed"
        '
        'tsslblPic
        '
        Me.tsslblPic.AutoSize = False
        Me.tsslblPic.Name = "tsslblPic"
        Me.tsslblPic.Size = New System.Drawing.Size(16, 17)
        '
        'tsslCyriRioStat
        '
        Me.tsslCyriRioStat.Name = "tsslCyriRioStat"
        Me.tsslCyriRioStat.Text = " CyriRio status: N/A"
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel3.Text = "Heartbeat:"
        '
        'tsslHartBeatInd
        '
        Me.tsslHartBeatInd.AutoSize = False
        Me.tsslHartBeatInd.Name = "tsslHartBeatInd"
        Me.tsslHartBeatInd.Size = New System.Drawing.Size(16, 17)
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tbcmdOpen, Me.tbcmdSave, Me.tbcmdHelp, Me.tbcmdInfo})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1018, 25)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tbcmdOpen
        '
        Me.tbcmdOpen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tbcmdOpen.Name = "tbcmdOpen"
        Me.tbcmdOpen.Text = "Open"
        '
        'tbcmdSave
        '
        Me.tbcmdSave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tbcmdSave.Name = "tbcmdSave"
        Me.tbcmdSave.Text = "Save"
        '
        'tbcmdHelp
        '
        Me.tbcmdHelp.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tbcmdHelp.Name = "tbcmdHelp"
        Me.tbcmdHelp.Text = "Help"
        '
        'tbcmdInfo
        '
        Me.tbcmdInfo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tbcmdInfo.Name = "tbcmdInfo"
        Me.tbcmdInfo.Text = "Info"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.mnuEdit, Me.ViewToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1018, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSettingsOpen, Me.mnuSaveSettings, Me.ToolStripSeparator1, Me.mnuExit})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Text = "&File"
        '
        'mnuSettingsOpen
        '
        Me.mnuSettingsOpen.Name = "mnuSettingsOpen"
        Me.mnuSettingsOpen.Text = "&Open Settings..."
        '
        'mnuSaveSettings
        '
        Me.mnuSaveSettings.Name = "mnuSaveSettings"
        Me.mnuSaveSettings.Text = "&Save Settings..."
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        '
        'mnuExit
        '
        Me.mnuExit.Name = "mnuExit"
        Me.mnuExit.Text = "E&xit"
        '
        'mnuEdit
        '
        Me.mnuEdit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuBaudSet, Me.ToolStripSeparator2, Me.mnuSVdisable, Me.mnuRCLdisable, Me.mnuHartBeatEnb, Me.mnuFactory})
        Me.mnuEdit.Name = "mnuEdit"
        Me.mnuEdit.Text = "&Edit"
        '
        'mnuBaudSet
        '
        Me.mnuBaudSet.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuBaud4800, Me.mnuBaud9600, Me.mnuBaud19200, Me.mnuBaud38400, Me.mnuBaud115200})
        Me.mnuBaudSet.Name = "mnuBaudSet"
        Me.mnuBaudSet.Text = "&Baud Rate"
        '
        'mnuBaud4800
        '
        Me.mnuBaud4800.Name = "mnuBaud4800"
        Me.mnuBaud4800.Tag = "4800"
        Me.mnuBaud4800.Text = "4800"
        '
        'mnuBaud9600
        '
        Me.mnuBaud9600.Name = "mnuBaud9600"
        Me.mnuBaud9600.Tag = "9600"
        Me.mnuBaud9600.Text = "9600"
        '
        'mnuBaud19200
        '
        Me.mnuBaud19200.Name = "mnuBaud19200"
        Me.mnuBaud19200.Tag = "19200"
        Me.mnuBaud19200.Text = "19200"
        '
        'mnuBaud38400
        '
        Me.mnuBaud38400.Name = "mnuBaud38400"
        Me.mnuBaud38400.Tag = "38400"
        Me.mnuBaud38400.Text = "38400"
        '
        'mnuBaud115200
        '
        Me.mnuBaud115200.Name = "mnuBaud115200"
        Me.mnuBaud115200.Tag = "115200"
        Me.mnuBaud115200.Text = "115200"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        '
        'mnuSVdisable
        '
        Me.mnuSVdisable.CheckOnClick = True
        Me.mnuSVdisable.Name = "mnuSVdisable"
        Me.mnuSVdisable.Text = "SV (Save) Disable"
        '
        'mnuRCLdisable
        '
        Me.mnuRCLdisable.CheckOnClick = True
        Me.mnuRCLdisable.Name = "mnuRCLdisable"
        Me.mnuRCLdisable.Text = "Recall on Set Disable"
        '
        'mnuHartBeatEnb
        '
        Me.mnuHartBeatEnb.CheckOnClick = True
        Me.mnuHartBeatEnb.Name = "mnuHartBeatEnb"
        Me.mnuHartBeatEnb.Text = "Heartbeat Enable"
        '
        'mnuFactory
        '
        Me.mnuFactory.Name = "mnuFactory"
        Me.mnuFactory.Text = "Factory"
        '
        'ViewToolStripMenuItem
        '
        Me.ViewToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFaultFrame, Me.ToolTipsToolStripMenuItem})
        Me.ViewToolStripMenuItem.Name = "ViewToolStripMenuItem"
        Me.ViewToolStripMenuItem.Text = "&View"
        '
        'mnuFaultFrame
        '
        Me.mnuFaultFrame.CheckOnClick = True
        Me.mnuFaultFrame.Name = "mnuFaultFrame"
        Me.mnuFaultFrame.Text = "&Fault Frame"
        '
        'ToolTipsToolStripMenuItem
        '
        Me.ToolTipsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuToolOff, Me.mnuToolOn, Me.mnuToolBalloonType})
        Me.ToolTipsToolStripMenuItem.Name = "ToolTipsToolStripMenuItem"
        Me.ToolTipsToolStripMenuItem.Text = "&Tool Tips"
        '
        'mnuToolOff
        '
        Me.mnuToolOff.CheckOnClick = True
        Me.mnuToolOff.Name = "mnuToolOff"
        Me.mnuToolOff.Text = "Off"
        '
        'mnuToolOn
        '
        Me.mnuToolOn.CheckOnClick = True
        Me.mnuToolOn.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuToolOn.Checked = True
        Me.mnuToolOn.Name = "mnuToolOn"
        Me.mnuToolOn.Text = "On"
        '
        'mnuToolBalloonType
        '
        Me.mnuToolBalloonType.CheckOnClick = True
        Me.mnuToolBalloonType.Name = "mnuToolBalloonType"
        Me.mnuToolBalloonType.Text = "Balloon"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuOnlineManual, Me.mnuUpgrade, Me.mnuAbout})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Text = "&Help"
        '
        'mnuOnlineManual
        '
        Me.mnuOnlineManual.Name = "mnuOnlineManual"
        Me.mnuOnlineManual.Text = "Online &Manual"
        '
        'mnuUpgrade
        '
        Me.mnuUpgrade.Name = "mnuUpgrade"
        Me.mnuUpgrade.Text = "&Upgrade Firmware..."
        '
        'mnuAbout
        '
        Me.mnuAbout.Name = "mnuAbout"
        Me.mnuAbout.Text = "&About"
        '
        'frmMain
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1018, 522)
        Me.Controls.Add(Me.tabMain)
        Me.Controls.Add(Me.fraBasic)
        Me.Controls.Add(Me.fraDevIDb)
        Me.Controls.Add(Me.fraError)
        Me.Controls.Add(Me.fraMain)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "frmMain"
        Me.Text = "frmMain"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.nupdnApp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraAppSelect.ResumeLayout(False)
        Me.fraAppSelect.PerformLayout()
        Me.fraMain.ResumeLayout(False)
        Me.fraMain.PerformLayout()
        Me.fraError.ResumeLayout(False)
        Me.fraError.PerformLayout()
        Me.fraDevIDb.ResumeLayout(False)
        Me.fraDevIDb.PerformLayout()
        Me.fraCIb.ResumeLayout(False)
        Me.fraCIb.PerformLayout()
        CType(Me.nupdnFEb, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupdnCMb, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupdnFMb, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupdnEAb, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupdnMSELb, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupdnRCb, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupdnHCb, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupdnHTb, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraBasic.ResumeLayout(False)
        Me.fraBasic.PerformLayout()
        Me.fraOptionSet.ResumeLayout(False)
        Me.fraOptionSet.PerformLayout()
        Me.fraPNft.ResumeLayout(False)
        Me.fraPNft.PerformLayout()
        Me.fraSNft.ResumeLayout(False)
        Me.fraSNft.PerformLayout()
        Me.fraENCft.ResumeLayout(False)
        Me.fraENCft.PerformLayout()
        Me.fraPWMft.ResumeLayout(False)
        Me.fraPWMft.PerformLayout()
        Me.tbgFactory.ResumeLayout(False)
        Me.tbgFactory.PerformLayout()
        Me.fraRestore.ResumeLayout(False)
        Me.fraRestore.PerformLayout()
        Me.fraPW.ResumeLayout(False)
        Me.fraPW.PerformLayout()
        CType(Me.nupdnFX, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraConfig1.ResumeLayout(False)
        Me.fraConfig1.PerformLayout()
        Me.fraDevID.ResumeLayout(False)
        Me.fraDevID.PerformLayout()
        Me.tbgDeviceID.ResumeLayout(False)
        Me.tbgDeviceID.PerformLayout()
        Me.fraAM.ResumeLayout(False)
        Me.fraAM.PerformLayout()
        Me.fraAI.ResumeLayout(False)
        Me.fraAI.PerformLayout()
        CType(Me.nupdnAA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupdnAD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupdnAC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupdnAF, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraAnaCts.ResumeLayout(False)
        Me.fraAnaCts.PerformLayout()
        Me.tpgMotion3.ResumeLayout(False)
        Me.tpgMotion3.PerformLayout()
        Me.fraVEL.ResumeLayout(False)
        Me.fraVEL.PerformLayout()
        Me.fraMotionFlags.ResumeLayout(False)
        Me.fraMotionFlags.PerformLayout()
        CType(Me.nupdnVM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupdnVI, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupdnD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupdnA, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraAccDecl.ResumeLayout(False)
        Me.fraAccDecl.PerformLayout()
        Me.tpgMotion2.ResumeLayout(False)
        Me.tpgMotion2.PerformLayout()
        Me.fraDE.ResumeLayout(False)
        Me.fraDE.PerformLayout()
        CType(Me.nupdnRC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupdnHC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupdnMSEL, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraRCHC.ResumeLayout(False)
        Me.fraRCHC.PerformLayout()
        CType(Me.nupdnHT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupdnMT, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraHCDT.ResumeLayout(False)
        Me.fraHCDT.PerformLayout()
        Me.tpgMotion1.ResumeLayout(False)
        Me.tpgMotion1.PerformLayout()
        Me.TabMotion.ResumeLayout(False)
        Me.TabMotion.PerformLayout()
        Me.tbgMotion.ResumeLayout(False)
        Me.tbgMotion.PerformLayout()
        CType(Me.nupdnCM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupdnSD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupdnDD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupdnID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupdnSP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupdnCW, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupdnEA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupdnFE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupdnFM, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraCM.ResumeLayout(False)
        Me.fraCM.PerformLayout()
        Me.fraIA.ResumeLayout(False)
        Me.fraIA.PerformLayout()
        Me.fraCI.ResumeLayout(False)
        Me.fraCI.PerformLayout()
        Me.TabAObyte1.ResumeLayout(False)
        Me.TabAObyte1.PerformLayout()
        Me.TabAObyte0.ResumeLayout(False)
        Me.TabAObyte0.PerformLayout()
        Me.TabAO.ResumeLayout(False)
        Me.TabAO.PerformLayout()
        Me.fraAO.ResumeLayout(False)
        Me.fraAO.PerformLayout()
        CType(Me.nupdnWT, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpgOutputs.ResumeLayout(False)
        Me.tpgOutputs.PerformLayout()
        Me.tpgInputs.ResumeLayout(False)
        Me.tpgInputs.PerformLayout()
        Me.TabConfigIO.ResumeLayout(False)
        Me.TabConfigIO.PerformLayout()
        Me.tbgIO.ResumeLayout(False)
        Me.tbgIO.PerformLayout()
        Me.fraContC.ResumeLayout(False)
        Me.fraContC.PerformLayout()
        Me.fraCheckSum.ResumeLayout(False)
        Me.fraCheckSum.PerformLayout()
        Me.fraDG.ResumeLayout(False)
        Me.fraDG.PerformLayout()
        Me.fraPY.ResumeLayout(False)
        Me.fraPY.PerformLayout()
        Me.fraQD.ResumeLayout(False)
        Me.fraQD.PerformLayout()
        Me.fraES.ResumeLayout(False)
        Me.fraES.PerformLayout()
        CType(Me.nupdnBD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupdnEM, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbgComm.ResumeLayout(False)
        Me.tbgComm.PerformLayout()
        Me.fraST.ResumeLayout(False)
        Me.fraST.PerformLayout()
        CType(Me.nupdnTQ, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraTorque.ResumeLayout(False)
        Me.fraTorque.PerformLayout()
        CType(Me.nupdnVF, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupdnLG, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupdnLD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupdnLT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupdnMF, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupdnMU, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupdnSS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabAccuOperation.ResumeLayout(False)
        Me.TabAccuOperation.PerformLayout()
        CType(Me.nupdnCB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupdnCC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupdnCT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupdnCA2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupdnCA, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraCAL.ResumeLayout(False)
        Me.fraCAL.PerformLayout()
        CType(Me.nupdnEL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupdnAS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraHMT.ResumeLayout(False)
        Me.fraHMT.PerformLayout()
        Me.TabAccuSETUP.ResumeLayout(False)
        Me.TabAccuSETUP.PerformLayout()
        Me.TabAccuStep.ResumeLayout(False)
        Me.TabAccuStep.PerformLayout()
        Me.tbgAccuStep.ResumeLayout(False)
        Me.tbgAccuStep.PerformLayout()
        Me.tabMain.ResumeLayout(False)
        Me.tabMain.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents mnuAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tDelay As System.Windows.Forms.Timer
    Friend WithEvents SerialPort1 As System.IO.Ports.SerialPort
    Friend WithEvents fraMain As System.Windows.Forms.GroupBox
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsslblBaud As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsslblComStat As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsslblPic As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents cboPort As System.Windows.Forms.ComboBox
    Friend WithEvents lblApplication As System.Windows.Forms.Label
    Friend WithEvents cmdLoadAp As System.Windows.Forms.Button
    Friend WithEvents fraAppSelect As System.Windows.Forms.GroupBox
    Friend WithEvents radAdvancedMode As System.Windows.Forms.RadioButton
    Friend WithEvents radBasicMode As System.Windows.Forms.RadioButton
    Friend WithEvents fraBasic As System.Windows.Forms.GroupBox
    Friend WithEvents lblHTb As System.Windows.Forms.Label
    Friend WithEvents lblHCb As System.Windows.Forms.Label
    Friend WithEvents lblRCb As System.Windows.Forms.Label
    Friend WithEvents lblMSELb As System.Windows.Forms.Label
    Friend WithEvents lblEAb As System.Windows.Forms.Label
    Friend WithEvents lblFMb As System.Windows.Forms.Label
    Friend WithEvents lblCMb As System.Windows.Forms.Label
    Friend WithEvents lblDebug As Label
    Friend WithEvents zzzlblDebug As Button
    Friend WithEvents txtApp As TextBox
    Friend WithEvents nupdnApp As NumericUpDown
    Friend WithEvents chkCI2b As CheckBox
    Friend WithEvents chkCI1b As CheckBox
    Friend WithEvents nupdnFEb As NumericUpDown
    Friend WithEvents txtFEb As TextBox
    Friend WithEvents lblFEb As Label
    Friend WithEvents nupdnEAb As NumericUpDown
    Friend WithEvents txtEAb As TextBox
    Friend WithEvents nupdnFMb As NumericUpDown
    Friend WithEvents txtFMb As TextBox
    Friend WithEvents nupdnCMb As NumericUpDown
    Friend WithEvents txtCMb As TextBox
    Friend WithEvents nupdnHTb As NumericUpDown
    Friend WithEvents txtHTb As TextBox
    Friend WithEvents nupdnMSELb As NumericUpDown
    Friend WithEvents txtMSELb As TextBox
    Friend WithEvents nupdnHCb As NumericUpDown
    Friend WithEvents txtHCb As TextBox
    Friend WithEvents nupdnRCb As NumericUpDown
    Friend WithEvents txtRCb As TextBox
    Friend WithEvents fraDevIDb As GroupBox
    Friend WithEvents txtHWVerB As TextBox
    Friend WithEvents txtFWVerB As TextBox
    Friend WithEvents txtSerNoB As TextBox
    Friend WithEvents txtPartnoB As TextBox
    Friend WithEvents lblHWVerB As Label
    Friend WithEvents lblFWVerB As Label
    Friend WithEvents lblSNb As Label
    Friend WithEvents lblPNb As Label
End Class
