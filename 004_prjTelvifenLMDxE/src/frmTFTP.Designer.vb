<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTFTP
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTFTP))
        Me.cmdQuit = New System.Windows.Forms.Button()
        Me.txtMessage = New System.Windows.Forms.TextBox()
        Me.lblConnInfo = New System.Windows.Forms.Label()
        Me.cboTFTPpath = New System.Windows.Forms.ComboBox()
        Me.cmdBrowse = New System.Windows.Forms.Button()
        Me.dlgOpenFileFirmware = New System.Windows.Forms.OpenFileDialog()
        Me.ssTftp = New System.Windows.Forms.StatusStrip()
        Me.sslblConnInfo = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.sspbFlood = New System.Windows.Forms.ToolStripProgressBar()
        Me.cmdClearText = New System.Windows.Forms.Button()
        Me.ssTftp.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdQuit
        '
        Me.cmdQuit.Location = New System.Drawing.Point(470, 288)
        Me.cmdQuit.Name = "cmdQuit"
        Me.cmdQuit.Size = New System.Drawing.Size(71, 27)
        Me.cmdQuit.TabIndex = 1
        Me.cmdQuit.Text = "&Close"
        Me.cmdQuit.UseVisualStyleBackColor = True
        '
        'txtMessage
        '
        Me.txtMessage.BackColor = System.Drawing.SystemColors.Window
        Me.txtMessage.Location = New System.Drawing.Point(12, 45)
        Me.txtMessage.Multiline = True
        Me.txtMessage.Name = "txtMessage"
        Me.txtMessage.ReadOnly = True
        Me.txtMessage.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtMessage.Size = New System.Drawing.Size(529, 227)
        Me.txtMessage.TabIndex = 2
        '
        'lblConnInfo
        '
        Me.lblConnInfo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblConnInfo.Location = New System.Drawing.Point(12, 275)
        Me.lblConnInfo.Name = "lblConnInfo"
        Me.lblConnInfo.Size = New System.Drawing.Size(529, 10)
        Me.lblConnInfo.TabIndex = 3
        '
        'cboTFTPpath
        '
        Me.cboTFTPpath.FormattingEnabled = True
        Me.cboTFTPpath.Location = New System.Drawing.Point(12, 12)
        Me.cboTFTPpath.Name = "cboTFTPpath"
        Me.cboTFTPpath.Size = New System.Drawing.Size(441, 21)
        Me.cboTFTPpath.TabIndex = 5
        '
        'cmdBrowse
        '
        Me.cmdBrowse.Location = New System.Drawing.Point(459, 12)
        Me.cmdBrowse.Name = "cmdBrowse"
        Me.cmdBrowse.Size = New System.Drawing.Size(72, 27)
        Me.cmdBrowse.TabIndex = 6
        Me.cmdBrowse.Text = "Browse"
        Me.cmdBrowse.UseVisualStyleBackColor = True
        '
        'dlgOpenFileFirmware
        '
        Me.dlgOpenFileFirmware.ReadOnlyChecked = True
        Me.dlgOpenFileFirmware.RestoreDirectory = True
        Me.dlgOpenFileFirmware.ShowReadOnly = True
        Me.dlgOpenFileFirmware.Title = "Select firmware upgrade file. Make sure filename matches what is saved in flash!"
        '
        'ssTftp
        '
        Me.ssTftp.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.sslblConnInfo, Me.ToolStripStatusLabel1, Me.sspbFlood})
        Me.ssTftp.Location = New System.Drawing.Point(0, 325)
        Me.ssTftp.Name = "ssTftp"
        Me.ssTftp.Size = New System.Drawing.Size(553, 22)
        Me.ssTftp.TabIndex = 7
        Me.ssTftp.Text = "StatusStrip1"
        '
        'sslblConnInfo
        '
        Me.sslblConnInfo.AutoSize = False
        Me.sslblConnInfo.Name = "sslblConnInfo"
        Me.sslblConnInfo.Size = New System.Drawing.Size(400, 17)
        Me.sslblConnInfo.Text = "IP address : Port"
        Me.sslblConnInfo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.AutoSize = False
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(20, 17)
        '
        'sspbFlood
        '
        Me.sspbFlood.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.sspbFlood.Name = "sspbFlood"
        Me.sspbFlood.Size = New System.Drawing.Size(100, 16)
        Me.sspbFlood.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        '
        'cmdClearText
        '
        Me.cmdClearText.Location = New System.Drawing.Point(12, 288)
        Me.cmdClearText.Name = "cmdClearText"
        Me.cmdClearText.Size = New System.Drawing.Size(71, 27)
        Me.cmdClearText.TabIndex = 8
        Me.cmdClearText.Text = "Clear text"
        Me.cmdClearText.UseVisualStyleBackColor = True
        '
        'frmTFTP
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(553, 347)
        Me.Controls.Add(Me.cmdClearText)
        Me.Controls.Add(Me.ssTftp)
        Me.Controls.Add(Me.cmdBrowse)
        Me.Controls.Add(Me.cboTFTPpath)
        Me.Controls.Add(Me.lblConnInfo)
        Me.Controls.Add(Me.txtMessage)
        Me.Controls.Add(Me.cmdQuit)
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTFTP"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Tag = "OK"
        Me.Text = "TFTP Server"
        Me.ssTftp.ResumeLayout(False)
        Me.ssTftp.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdQuit As System.Windows.Forms.Button
    Friend WithEvents txtMessage As System.Windows.Forms.TextBox
    Friend WithEvents lblConnInfo As System.Windows.Forms.Label
    Friend WithEvents cboTFTPpath As System.Windows.Forms.ComboBox
    Friend WithEvents cmdBrowse As System.Windows.Forms.Button
    Friend WithEvents dlgOpenFileFirmware As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ssTftp As System.Windows.Forms.StatusStrip
    Friend WithEvents sslblConnInfo As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents sspbFlood As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents cmdClearText As System.Windows.Forms.Button
End Class
