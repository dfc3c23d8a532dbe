<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUpDnLoad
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmUpDnLoad))
        Me.gbxDataTypes = New System.Windows.Forms.GroupBox()
        Me.chkPrograms = New System.Windows.Forms.CheckBox()
        Me.chkVariables = New System.Windows.Forms.CheckBox()
        Me.rbtnWriteable = New System.Windows.Forms.RadioButton()
        Me.rbtnAllVars = New System.Windows.Forms.RadioButton()
        Me.gbxFileDriveInfo = New System.Windows.Forms.GroupBox()
        Me.txtDN = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtStrtAddr = New System.Windows.Forms.TextBox()
        Me.lblStrtAddress = New System.Windows.Forms.Label()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnUpload = New System.Windows.Forms.Button()
        Me.spUpDn = New System.IO.Ports.SerialPort(Me.components)
        Me.Winsock2 = New AxMSWinsockLib.AxWinsock()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ckbProcess = New System.Windows.Forms.CheckBox()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.tsslMessage = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsslTx = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsslRx = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsslPortSettings = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Timer4 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer5 = New System.Windows.Forms.Timer(Me.components)
        Me.gbxSource = New System.Windows.Forms.GroupBox()
        Me.txtFrom = New System.Windows.Forms.TextBox()
        Me.gbxDestination = New System.Windows.Forms.GroupBox()
        Me.txtTo = New System.Windows.Forms.TextBox()
        Me.gbxDataTypes.SuspendLayout()
        Me.gbxFileDriveInfo.SuspendLayout()
        CType(Me.Winsock2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.gbxSource.SuspendLayout()
        Me.gbxDestination.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbxDataTypes
        '
        Me.gbxDataTypes.Controls.Add(Me.chkPrograms)
        Me.gbxDataTypes.Controls.Add(Me.chkVariables)
        Me.gbxDataTypes.Controls.Add(Me.rbtnWriteable)
        Me.gbxDataTypes.Controls.Add(Me.rbtnAllVars)
        Me.gbxDataTypes.Location = New System.Drawing.Point(12, 12)
        Me.gbxDataTypes.Name = "gbxDataTypes"
        Me.gbxDataTypes.Size = New System.Drawing.Size(275, 59)
        Me.gbxDataTypes.TabIndex = 0
        Me.gbxDataTypes.TabStop = False
        Me.gbxDataTypes.Text = "Data Types:"
        '
        'chkPrograms
        '
        Me.chkPrograms.AutoSize = True
        Me.chkPrograms.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.chkPrograms.Location = New System.Drawing.Point(201, 19)
        Me.chkPrograms.Name = "chkPrograms"
        Me.chkPrograms.Size = New System.Drawing.Size(55, 31)
        Me.chkPrograms.TabIndex = 3
        Me.chkPrograms.Text = "Programs"
        Me.chkPrograms.UseVisualStyleBackColor = True
        '
        'chkVariables
        '
        Me.chkVariables.AutoSize = True
        Me.chkVariables.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.chkVariables.Location = New System.Drawing.Point(11, 19)
        Me.chkVariables.Name = "chkVariables"
        Me.chkVariables.Size = New System.Drawing.Size(54, 31)
        Me.chkVariables.TabIndex = 2
        Me.chkVariables.Text = "Variables"
        Me.chkVariables.UseVisualStyleBackColor = True
        '
        'rbtnWriteable
        '
        Me.rbtnWriteable.AutoSize = True
        Me.rbtnWriteable.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.rbtnWriteable.Location = New System.Drawing.Point(103, 20)
        Me.rbtnWriteable.Name = "rbtnWriteable"
        Me.rbtnWriteable.Size = New System.Drawing.Size(56, 30)
        Me.rbtnWriteable.TabIndex = 1
        Me.rbtnWriteable.Text = "Writeable"
        Me.rbtnWriteable.UseVisualStyleBackColor = True
        Me.rbtnWriteable.Visible = False
        '
        'rbtnAllVars
        '
        Me.rbtnAllVars.AutoSize = True
        Me.rbtnAllVars.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.rbtnAllVars.Checked = True
        Me.rbtnAllVars.Location = New System.Drawing.Point(75, 20)
        Me.rbtnAllVars.Name = "rbtnAllVars"
        Me.rbtnAllVars.Size = New System.Drawing.Size(22, 30)
        Me.rbtnAllVars.TabIndex = 0
        Me.rbtnAllVars.TabStop = True
        Me.rbtnAllVars.Text = "All"
        Me.rbtnAllVars.UseVisualStyleBackColor = True
        Me.rbtnAllVars.Visible = False
        '
        'gbxFileDriveInfo
        '
        Me.gbxFileDriveInfo.Controls.Add(Me.txtDN)
        Me.gbxFileDriveInfo.Controls.Add(Me.Label1)
        Me.gbxFileDriveInfo.Controls.Add(Me.txtStrtAddr)
        Me.gbxFileDriveInfo.Controls.Add(Me.lblStrtAddress)
        Me.gbxFileDriveInfo.Location = New System.Drawing.Point(12, 193)
        Me.gbxFileDriveInfo.Name = "gbxFileDriveInfo"
        Me.gbxFileDriveInfo.Size = New System.Drawing.Size(275, 60)
        Me.gbxFileDriveInfo.TabIndex = 1
        Me.gbxFileDriveInfo.TabStop = False
        Me.gbxFileDriveInfo.Text = "Drive Info:"
        '
        'txtDN
        '
        Me.txtDN.Location = New System.Drawing.Point(226, 24)
        Me.txtDN.MaxLength = 1
        Me.txtDN.Name = "txtDN"
        Me.txtDN.ShortcutsEnabled = False
        Me.txtDN.Size = New System.Drawing.Size(30, 20)
        Me.txtDN.TabIndex = 6
        Me.txtDN.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtDN.WordWrap = False
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(183, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(46, 29)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Device Name:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtStrtAddr
        '
        Me.txtStrtAddr.Location = New System.Drawing.Point(68, 26)
        Me.txtStrtAddr.MaxLength = 5
        Me.txtStrtAddr.Name = "txtStrtAddr"
        Me.txtStrtAddr.Size = New System.Drawing.Size(56, 20)
        Me.txtStrtAddr.TabIndex = 4
        Me.txtStrtAddr.Text = "1"
        Me.txtStrtAddr.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtStrtAddr.WordWrap = False
        '
        'lblStrtAddress
        '
        Me.lblStrtAddress.Location = New System.Drawing.Point(16, 19)
        Me.lblStrtAddress.Name = "lblStrtAddress"
        Me.lblStrtAddress.Size = New System.Drawing.Size(49, 29)
        Me.lblStrtAddress.TabIndex = 3
        Me.lblStrtAddress.Text = "Start Address:"
        Me.lblStrtAddress.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(220, 274)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(67, 24)
        Me.btnCancel.TabIndex = 14
        Me.btnCancel.TabStop = False
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnUpload
        '
        Me.btnUpload.Location = New System.Drawing.Point(147, 274)
        Me.btnUpload.Name = "btnUpload"
        Me.btnUpload.Size = New System.Drawing.Size(67, 24)
        Me.btnUpload.TabIndex = 13
        Me.btnUpload.TabStop = False
        Me.btnUpload.Text = "Upload"
        Me.btnUpload.UseVisualStyleBackColor = True
        '
        'Winsock2
        '
        Me.Winsock2.Enabled = True
        Me.Winsock2.Location = New System.Drawing.Point(12, 342)
        Me.Winsock2.Name = "Winsock2"
        Me.Winsock2.OcxState = CType(resources.GetObject("Winsock2.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Winsock2.Size = New System.Drawing.Size(28, 28)
        Me.Winsock2.TabIndex = 15
        '
        'Timer1
        '
        Me.Timer1.Interval = 2000
        '
        'ckbProcess
        '
        Me.ckbProcess.AutoSize = True
        Me.ckbProcess.Location = New System.Drawing.Point(12, 279)
        Me.ckbProcess.Name = "ckbProcess"
        Me.ckbProcess.Size = New System.Drawing.Size(97, 17)
        Me.ckbProcess.TabIndex = 16
        Me.ckbProcess.Text = "No Colorization"
        Me.ckbProcess.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsslMessage, Me.tsslTx, Me.tsslRx, Me.tsslPortSettings})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 311)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.ShowItemToolTips = True
        Me.StatusStrip1.Size = New System.Drawing.Size(300, 22)
        Me.StatusStrip1.SizingGrip = False
        Me.StatusStrip1.TabIndex = 138
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'tsslMessage
        '
        Me.tsslMessage.AutoSize = False
        Me.tsslMessage.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.tsslMessage.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.tsslMessage.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsslMessage.Name = "tsslMessage"
        Me.tsslMessage.Size = New System.Drawing.Size(180, 17)
        '
        'tsslTx
        '
        Me.tsslTx.AutoSize = False
        Me.tsslTx.Font = New System.Drawing.Font("Lucida Console", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsslTx.ForeColor = System.Drawing.Color.Red
        Me.tsslTx.Name = "tsslTx"
        Me.tsslTx.Size = New System.Drawing.Size(10, 17)
        Me.tsslTx.ToolTipText = "Transmit Indicator"
        '
        'tsslRx
        '
        Me.tsslRx.AutoSize = False
        Me.tsslRx.Font = New System.Drawing.Font("Lucida Console", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsslRx.ForeColor = System.Drawing.Color.Blue
        Me.tsslRx.Name = "tsslRx"
        Me.tsslRx.Size = New System.Drawing.Size(10, 17)
        Me.tsslRx.ToolTipText = "Receive Indicator"
        '
        'tsslPortSettings
        '
        Me.tsslPortSettings.AutoSize = False
        Me.tsslPortSettings.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.tsslPortSettings.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.tsslPortSettings.DoubleClickEnabled = True
        Me.tsslPortSettings.Name = "tsslPortSettings"
        Me.tsslPortSettings.Size = New System.Drawing.Size(83, 17)
        Me.tsslPortSettings.ToolTipText = "Port Number and Baudrate \r"
        '
        'Timer4
        '
        '
        'Timer5
        '
        '
        'gbxSource
        '
        Me.gbxSource.Controls.Add(Me.txtFrom)
        Me.gbxSource.Location = New System.Drawing.Point(12, 77)
        Me.gbxSource.Name = "gbxSource"
        Me.gbxSource.Size = New System.Drawing.Size(275, 52)
        Me.gbxSource.TabIndex = 139
        Me.gbxSource.TabStop = False
        Me.gbxSource.Text = "From:"
        '
        'txtFrom
        '
        Me.txtFrom.BackColor = System.Drawing.SystemColors.Control
        Me.txtFrom.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtFrom.Location = New System.Drawing.Point(18, 21)
        Me.txtFrom.Name = "txtFrom"
        Me.txtFrom.ReadOnly = True
        Me.txtFrom.Size = New System.Drawing.Size(237, 13)
        Me.txtFrom.TabIndex = 0
        '
        'gbxDestination
        '
        Me.gbxDestination.Controls.Add(Me.txtTo)
        Me.gbxDestination.Location = New System.Drawing.Point(12, 135)
        Me.gbxDestination.Name = "gbxDestination"
        Me.gbxDestination.Size = New System.Drawing.Size(275, 52)
        Me.gbxDestination.TabIndex = 140
        Me.gbxDestination.TabStop = False
        Me.gbxDestination.Text = "To:"
        '
        'txtTo
        '
        Me.txtTo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTo.Location = New System.Drawing.Point(18, 22)
        Me.txtTo.Name = "txtTo"
        Me.txtTo.ReadOnly = True
        Me.txtTo.Size = New System.Drawing.Size(237, 13)
        Me.txtTo.TabIndex = 0
        '
        'frmUpDnLoad
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(300, 333)
        Me.Controls.Add(Me.gbxDestination)
        Me.Controls.Add(Me.gbxSource)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.ckbProcess)
        Me.Controls.Add(Me.Winsock2)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnUpload)
        Me.Controls.Add(Me.gbxFileDriveInfo)
        Me.Controls.Add(Me.gbxDataTypes)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmUpDnLoad"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Upload"
        Me.gbxDataTypes.ResumeLayout(False)
        Me.gbxDataTypes.PerformLayout()
        Me.gbxFileDriveInfo.ResumeLayout(False)
        Me.gbxFileDriveInfo.PerformLayout()
        CType(Me.Winsock2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.gbxSource.ResumeLayout(False)
        Me.gbxSource.PerformLayout()
        Me.gbxDestination.ResumeLayout(False)
        Me.gbxDestination.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents gbxDataTypes As System.Windows.Forms.GroupBox
    Friend WithEvents rbtnAllVars As System.Windows.Forms.RadioButton
    Friend WithEvents chkPrograms As System.Windows.Forms.CheckBox
    Friend WithEvents chkVariables As System.Windows.Forms.CheckBox
    Friend WithEvents rbtnWriteable As System.Windows.Forms.RadioButton
    Friend WithEvents gbxFileDriveInfo As System.Windows.Forms.GroupBox
    Friend WithEvents txtDN As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtStrtAddr As System.Windows.Forms.TextBox
    Friend WithEvents lblStrtAddress As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnUpload As System.Windows.Forms.Button
    Friend WithEvents spUpDn As System.IO.Ports.SerialPort
    Friend WithEvents Winsock2 As AxMSWinsockLib.AxWinsock
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents ckbProcess As System.Windows.Forms.CheckBox
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents tsslTx As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsslRx As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsslPortSettings As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Timer4 As System.Windows.Forms.Timer
    Friend WithEvents Timer5 As System.Windows.Forms.Timer
    Friend WithEvents tsslMessage As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents gbxSource As System.Windows.Forms.GroupBox
    Friend WithEvents gbxDestination As System.Windows.Forms.GroupBox
    Friend WithEvents txtTo As System.Windows.Forms.TextBox
    Friend WithEvents txtFrom As System.Windows.Forms.TextBox
End Class
