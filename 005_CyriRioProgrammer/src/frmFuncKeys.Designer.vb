<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFuncKeys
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.gbxCaptions = New System.Windows.Forms.GroupBox()
        Me.txtF5Caption = New System.Windows.Forms.TextBox()
        Me.mnuCaption = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.undo = New System.Windows.Forms.ToolStripMenuItem()
        Me.redo = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.cut = New System.Windows.Forms.ToolStripMenuItem()
        Me.copy = New System.Windows.Forms.ToolStripMenuItem()
        Me.paste = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.selectall = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.clear = New System.Windows.Forms.ToolStripMenuItem()
        Me.clrGrp = New System.Windows.Forms.ToolStripMenuItem()
        Me.clrF1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.clrF2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.clrF3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.clrF4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.clrF5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.txtF4Caption = New System.Windows.Forms.TextBox()
        Me.txtF3Caption = New System.Windows.Forms.TextBox()
        Me.txtF2Caption = New System.Windows.Forms.TextBox()
        Me.txtF1Caption = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.gbxContents = New System.Windows.Forms.GroupBox()
        Me.txtF5Contents = New System.Windows.Forms.TextBox()
        Me.mnuContents = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ctlc = New System.Windows.Forms.ToolStripMenuItem()
        Me.bell = New System.Windows.Forms.ToolStripMenuItem()
        Me.tab = New System.Windows.Forms.ToolStripMenuItem()
        Me.lf = New System.Windows.Forms.ToolStripMenuItem()
        Me.crlf = New System.Windows.Forms.ToolStripMenuItem()
        Me.cr = New System.Windows.Forms.ToolStripMenuItem()
        Me.esc = New System.Windows.Forms.ToolStripMenuItem()
        Me.pause1000 = New System.Windows.Forms.ToolStripMenuItem()
        Me.pause50 = New System.Windows.Forms.ToolStripMenuItem()
        Me.pause = New System.Windows.Forms.ToolStripMenuItem()
        Me.repeat = New System.Windows.Forms.ToolStripMenuItem()
        Me.capton = New System.Windows.Forms.ToolStripMenuItem()
        Me.capoff = New System.Windows.Forms.ToolStripMenuItem()
        Me.funckey = New System.Windows.Forms.ToolStripMenuItem()
        Me.tmron = New System.Windows.Forms.ToolStripMenuItem()
        Me.tmroff = New System.Windows.Forms.ToolStripMenuItem()
        Me.cksum = New System.Windows.Forms.ToolStripMenuItem()
        Me.var = New System.Windows.Forms.ToolStripMenuItem()
        Me.txtF4Contents = New System.Windows.Forms.TextBox()
        Me.txtF3Contents = New System.Windows.Forms.TextBox()
        Me.txtF2Contents = New System.Windows.Forms.TextBox()
        Me.txtF1Contents = New System.Windows.Forms.TextBox()
        Me.btnGroup = New System.Windows.Forms.Button()
        Me.txtGroupName = New System.Windows.Forms.TextBox()
        Me.btnDone = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.lblMore = New System.Windows.Forms.Label()
        Me.tvwFunctionGroups = New System.Windows.Forms.TreeView()
        Me.mnuTreeCopy = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cpygrp = New System.Windows.Forms.ToolStripMenuItem()
        Me.cpyfunckey = New System.Windows.Forms.ToolStripMenuItem()
        Me.cpycptn = New System.Windows.Forms.ToolStripMenuItem()
        Me.cpycnt = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnBrowse = New System.Windows.Forms.Button()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.gbxCaptions.SuspendLayout()
        Me.mnuCaption.SuspendLayout()
        Me.gbxContents.SuspendLayout()
        Me.mnuContents.SuspendLayout()
        Me.mnuTreeCopy.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 36)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(25, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "F1"
        '
        'gbxCaptions
        '
        Me.gbxCaptions.Controls.Add(Me.txtF5Caption)
        Me.gbxCaptions.Controls.Add(Me.txtF4Caption)
        Me.gbxCaptions.Controls.Add(Me.txtF3Caption)
        Me.gbxCaptions.Controls.Add(Me.txtF2Caption)
        Me.gbxCaptions.Controls.Add(Me.txtF1Caption)
        Me.gbxCaptions.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbxCaptions.Location = New System.Drawing.Point(43, 12)
        Me.gbxCaptions.Name = "gbxCaptions"
        Me.gbxCaptions.Size = New System.Drawing.Size(125, 163)
        Me.gbxCaptions.TabIndex = 1
        Me.gbxCaptions.TabStop = False
        Me.gbxCaptions.Text = "Captions"
        '
        'txtF5Caption
        '
        Me.txtF5Caption.ContextMenuStrip = Me.mnuCaption
        Me.txtF5Caption.ContextMenu = Nothing
        Me.txtF5Caption.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtF5Caption.Location = New System.Drawing.Point(6, 133)
        Me.txtF5Caption.Name = "txtF5Caption"
        Me.txtF5Caption.Size = New System.Drawing.Size(110, 20)
        Me.txtF5Caption.TabIndex = 8
        Me.txtF5Caption.TabStop = False
        '
        'mnuCaption
        '
        Me.mnuCaption.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.undo, Me.redo, Me.ToolStripSeparator3, Me.cut, Me.copy, Me.paste, Me.ToolStripSeparator2, Me.selectall, Me.ToolStripSeparator1, Me.clear})
        Me.mnuCaption.Name = "mnuCaption"
        Me.mnuCaption.Size = New System.Drawing.Size(157, 176)
        '
        'undo
        '
        Me.undo.Name = "undo"
        Me.undo.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Z), System.Windows.Forms.Keys)
        Me.undo.Size = New System.Drawing.Size(156, 22)
        Me.undo.Text = "Undo"
        '
        'redo
        '
        Me.redo.Name = "redo"
        Me.redo.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Y), System.Windows.Forms.Keys)
        Me.redo.Size = New System.Drawing.Size(156, 22)
        Me.redo.Text = "Redo"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(153, 6)
        '
        'cut
        '
        Me.cut.Name = "cut"
        Me.cut.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.cut.Size = New System.Drawing.Size(156, 22)
        Me.cut.Text = "Cut"
        '
        'copy
        '
        Me.copy.Name = "copy"
        Me.copy.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.copy.Size = New System.Drawing.Size(156, 22)
        Me.copy.Text = "Copy"
        '
        'paste
        '
        Me.paste.Name = "paste"
        Me.paste.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.paste.Size = New System.Drawing.Size(156, 22)
        Me.paste.Text = "Paste"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(153, 6)
        '
        'selectall
        '
        Me.selectall.Name = "selectall"
        Me.selectall.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.selectall.Size = New System.Drawing.Size(156, 22)
        Me.selectall.Text = "Select All"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(153, 6)
        '
        'clear
        '
        Me.clear.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.clrGrp, Me.clrF1, Me.clrF2, Me.clrF3, Me.clrF4, Me.clrF5})
        Me.clear.Name = "clear"
        Me.clear.Size = New System.Drawing.Size(156, 22)
        Me.clear.Text = "Clear"
        '
        'clrGrp
        '
        Me.clrGrp.Name = "clrGrp"
        Me.clrGrp.Size = New System.Drawing.Size(103, 22)
        Me.clrGrp.Text = "Group"
        '
        'clrF1
        '
        Me.clrF1.Name = "clrF1"
        Me.clrF1.Size = New System.Drawing.Size(103, 22)
        Me.clrF1.Text = "F1"
        '
        'clrF2
        '
        Me.clrF2.Name = "clrF2"
        Me.clrF2.Size = New System.Drawing.Size(103, 22)
        Me.clrF2.Text = "F2"
        '
        'clrF3
        '
        Me.clrF3.Name = "clrF3"
        Me.clrF3.Size = New System.Drawing.Size(103, 22)
        Me.clrF3.Text = "F3"
        '
        'clrF4
        '
        Me.clrF4.Name = "clrF4"
        Me.clrF4.Size = New System.Drawing.Size(103, 22)
        Me.clrF4.Text = "F4"
        '
        'clrF5
        '
        Me.clrF5.Name = "clrF5"
        Me.clrF5.Size = New System.Drawing.Size(103, 22)
        Me.clrF5.Text = "F5"
        '
        'txtF4Caption
        '
        Me.txtF4Caption.ContextMenuStrip = Me.mnuCaption
        Me.txtF4Caption.ContextMenu = Nothing
        Me.txtF4Caption.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtF4Caption.Location = New System.Drawing.Point(6, 105)
        Me.txtF4Caption.Name = "txtF4Caption"
        Me.txtF4Caption.Size = New System.Drawing.Size(110, 20)
        Me.txtF4Caption.TabIndex = 6
        Me.txtF4Caption.TabStop = False
        '
        'txtF3Caption
        '
        Me.txtF3Caption.ContextMenuStrip = Me.mnuCaption
        Me.txtF3Caption.ContextMenu = Nothing
        Me.txtF3Caption.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtF3Caption.Location = New System.Drawing.Point(6, 77)
        Me.txtF3Caption.Name = "txtF3Caption"
        Me.txtF3Caption.Size = New System.Drawing.Size(110, 20)
        Me.txtF3Caption.TabIndex = 4
        Me.txtF3Caption.TabStop = False
        '
        'txtF2Caption
        '
        Me.txtF2Caption.ContextMenuStrip = Me.mnuCaption
        Me.txtF2Caption.ContextMenu = Nothing
        Me.txtF2Caption.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtF2Caption.Location = New System.Drawing.Point(6, 49)
        Me.txtF2Caption.Name = "txtF2Caption"
        Me.txtF2Caption.Size = New System.Drawing.Size(110, 20)
        Me.txtF2Caption.TabIndex = 2
        Me.txtF2Caption.TabStop = False
        '
        'txtF1Caption
        '
        Me.txtF1Caption.ContextMenuStrip = Me.mnuCaption
        Me.txtF1Caption.ContextMenu = Nothing
        Me.txtF1Caption.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtF1Caption.Location = New System.Drawing.Point(6, 21)
        Me.txtF1Caption.Name = "txtF1Caption"
        Me.txtF1Caption.Size = New System.Drawing.Size(110, 20)
        Me.txtF1Caption.TabIndex = 0
        Me.txtF1Caption.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(12, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(25, 16)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "F2"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(12, 120)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(25, 16)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "F4"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(12, 92)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(25, 16)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "F3"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(12, 148)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(25, 16)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "F5"
        '
        'gbxContents
        '
        Me.gbxContents.Controls.Add(Me.txtF5Contents)
        Me.gbxContents.Controls.Add(Me.txtF4Contents)
        Me.gbxContents.Controls.Add(Me.txtF3Contents)
        Me.gbxContents.Controls.Add(Me.txtF2Contents)
        Me.gbxContents.Controls.Add(Me.txtF1Contents)
        Me.gbxContents.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbxContents.Location = New System.Drawing.Point(174, 12)
        Me.gbxContents.Name = "gbxContents"
        Me.gbxContents.Size = New System.Drawing.Size(261, 163)
        Me.gbxContents.TabIndex = 7
        Me.gbxContents.TabStop = False
        Me.gbxContents.Text = "Contents"
        '
        'txtF5Contents
        '
        Me.txtF5Contents.ContextMenuStrip = Me.mnuContents
        Me.txtF5Contents.ContextMenu = Nothing
        Me.txtF5Contents.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtF5Contents.Location = New System.Drawing.Point(6, 133)
        Me.txtF5Contents.Name = "txtF5Contents"
        Me.txtF5Contents.Size = New System.Drawing.Size(247, 20)
        Me.txtF5Contents.TabIndex = 9
        Me.txtF5Contents.TabStop = False
        '
        'mnuContents
        '
        Me.mnuContents.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ctlc, Me.bell, Me.tab, Me.lf, Me.crlf, Me.cr, Me.esc, Me.pause1000, Me.pause50, Me.pause, Me.repeat, Me.capton, Me.capoff, Me.funckey, Me.tmron, Me.tmroff, Me.cksum, Me.var})
        Me.mnuContents.Name = "mnuContents"
        Me.mnuContents.Size = New System.Drawing.Size(172, 400)
        '
        'ctlc
        '
        Me.ctlc.Name = "ctlc"
        Me.ctlc.Size = New System.Drawing.Size(171, 22)
        Me.ctlc.Text = "Control C"
        '
        'bell
        '
        Me.bell.Name = "bell"
        Me.bell.Size = New System.Drawing.Size(171, 22)
        Me.bell.Text = "Bell"
        '
        'tab
        '
        Me.tab.Name = "tab"
        Me.tab.Size = New System.Drawing.Size(171, 22)
        Me.tab.Text = "Tab"
        '
        'lf
        '
        Me.lf.Name = "lf"
        Me.lf.Size = New System.Drawing.Size(171, 22)
        Me.lf.Text = "Line Feed"
        '
        'crlf
        '
        Me.crlf.Name = "crlf"
        Me.crlf.Size = New System.Drawing.Size(171, 22)
        Me.crlf.Text = "Cr/Lf"
        '
        'cr
        '
        Me.cr.Name = "cr"
        Me.cr.Size = New System.Drawing.Size(171, 22)
        Me.cr.Text = "Carriage Return"
        '
        'esc
        '
        Me.esc.Name = "esc"
        Me.esc.Size = New System.Drawing.Size(171, 22)
        Me.esc.Text = "Escape"
        '
        'pause1000
        '
        Me.pause1000.Name = "pause1000"
        Me.pause1000.Size = New System.Drawing.Size(171, 22)
        Me.pause1000.Text = "Pause (1 Sec)"
        '
        'pause50
        '
        Me.pause50.Name = "pause50"
        Me.pause50.Size = New System.Drawing.Size(171, 22)
        Me.pause50.Text = "Pause (50 mSec)"
        '
        'pause
        '
        Me.pause.Name = "pause"
        Me.pause.Size = New System.Drawing.Size(171, 22)
        Me.pause.Text = "Pause (Time mSec)"
        '
        'repeat
        '
        Me.repeat.Name = "repeat"
        Me.repeat.Size = New System.Drawing.Size(171, 22)
        Me.repeat.Text = "Repeat (Count)"
        '
        'capton
        '
        Me.capton.Name = "capton"
        Me.capton.Size = New System.Drawing.Size(171, 22)
        Me.capton.Text = "Capture ON"
        '
        'capoff
        '
        Me.capoff.Name = "capoff"
        Me.capoff.Size = New System.Drawing.Size(171, 22)
        Me.capoff.Text = "Capture OFF"
        '
        'funckey
        '
        Me.funckey.Name = "funckey"
        Me.funckey.Size = New System.Drawing.Size(171, 22)
        Me.funckey.Text = "Function Key"
        '
        'tmron
        '
        Me.tmron.Name = "tmron"
        Me.tmron.Size = New System.Drawing.Size(171, 22)
        Me.tmron.Text = "Timer ON"
        '
        'tmroff
        '
        Me.tmroff.Name = "tmroff"
        Me.tmroff.Size = New System.Drawing.Size(171, 22)
        Me.tmroff.Text = "Timer OFF"
        '
        'cksum
        '
        Me.cksum.Name = "cksum"
        Me.cksum.Size = New System.Drawing.Size(171, 22)
        Me.cksum.Text = "Insert CheckSum"
        '
        'var
        '
        Me.var.Name = "var"
        Me.var.Size = New System.Drawing.Size(171, 22)
        Me.var.Text = "Variable (+-*/)value"
        '
        'txtF4Contents
        '
        Me.txtF4Contents.ContextMenuStrip = Me.mnuContents
        Me.txtF4Contents.ContextMenu = Nothing
        Me.txtF4Contents.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtF4Contents.Location = New System.Drawing.Point(6, 105)
        Me.txtF4Contents.Name = "txtF4Contents"
        Me.txtF4Contents.Size = New System.Drawing.Size(247, 20)
        Me.txtF4Contents.TabIndex = 7
        Me.txtF4Contents.TabStop = False
        '
        'txtF3Contents
        '
        Me.txtF3Contents.ContextMenuStrip = Me.mnuContents
        Me.txtF3Contents.ContextMenu = Nothing
        Me.txtF3Contents.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtF3Contents.Location = New System.Drawing.Point(6, 77)
        Me.txtF3Contents.Name = "txtF3Contents"
        Me.txtF3Contents.Size = New System.Drawing.Size(247, 20)
        Me.txtF3Contents.TabIndex = 5
        Me.txtF3Contents.TabStop = False
        '
        'txtF2Contents
        '
        Me.txtF2Contents.ContextMenuStrip = Me.mnuContents
        Me.txtF2Contents.ContextMenu = Nothing
        Me.txtF2Contents.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtF2Contents.Location = New System.Drawing.Point(6, 49)
        Me.txtF2Contents.Name = "txtF2Contents"
        Me.txtF2Contents.Size = New System.Drawing.Size(247, 20)
        Me.txtF2Contents.TabIndex = 3
        Me.txtF2Contents.TabStop = False
        '
        'txtF1Contents
        '
        Me.txtF1Contents.ContextMenuStrip = Me.mnuContents
        Me.txtF1Contents.ContextMenu = Nothing
        Me.txtF1Contents.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtF1Contents.Location = New System.Drawing.Point(6, 21)
        Me.txtF1Contents.Name = "txtF1Contents"
        Me.txtF1Contents.Size = New System.Drawing.Size(247, 20)
        Me.txtF1Contents.TabIndex = 1
        Me.txtF1Contents.TabStop = False
        '
        'btnGroup
        '
        Me.btnGroup.AutoEllipsis = True
        Me.btnGroup.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGroup.Location = New System.Drawing.Point(15, 184)
        Me.btnGroup.Name = "btnGroup"
        Me.btnGroup.Size = New System.Drawing.Size(67, 28)
        Me.btnGroup.TabIndex = 13
        Me.btnGroup.TabStop = False
        Me.btnGroup.Text = "Group 1"
        Me.btnGroup.UseVisualStyleBackColor = True
        '
        'txtGroupName
        '
        Me.txtGroupName.Location = New System.Drawing.Point(88, 189)
        Me.txtGroupName.Name = "txtGroupName"
        Me.txtGroupName.Size = New System.Drawing.Size(190, 20)
        Me.txtGroupName.TabIndex = 10
        Me.txtGroupName.TabStop = False
        '
        'btnDone
        '
        Me.btnDone.Location = New System.Drawing.Point(295, 187)
        Me.btnDone.Name = "btnDone"
        Me.btnDone.Size = New System.Drawing.Size(67, 24)
        Me.btnDone.TabIndex = 11
        Me.btnDone.TabStop = False
        Me.btnDone.Text = "Done"
        Me.btnDone.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(368, 187)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(67, 24)
        Me.btnCancel.TabIndex = 12
        Me.btnCancel.TabStop = False
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'lblMore
        '
        Me.lblMore.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblMore.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMore.Location = New System.Drawing.Point(441, 80)
        Me.lblMore.Name = "lblMore"
        Me.lblMore.Size = New System.Drawing.Size(10, 42)
        Me.lblMore.TabIndex = 13
        Me.lblMore.Text = "MORE"
        '
        'tvwFunctionGroups
        '
        Me.tvwFunctionGroups.ContextMenuStrip = Me.mnuTreeCopy
        Me.tvwFunctionGroups.Location = New System.Drawing.Point(469, 12)
        Me.tvwFunctionGroups.Name = "tvwFunctionGroups"
        Me.tvwFunctionGroups.Size = New System.Drawing.Size(213, 163)
        Me.tvwFunctionGroups.TabIndex = 14
        '
        'mnuTreeCopy
        '
        Me.mnuTreeCopy.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cpygrp, Me.cpyfunckey, Me.cpycptn, Me.cpycnt})
        Me.mnuTreeCopy.Name = "mnuTreeCopy"
        Me.mnuTreeCopy.Size = New System.Drawing.Size(165, 92)
        '
        'cpygrp
        '
        Me.cpygrp.Name = "cpygrp"
        Me.cpygrp.Size = New System.Drawing.Size(164, 22)
        Me.cpygrp.Text = "Copy Group"
        '
        'cpyfunckey
        '
        Me.cpyfunckey.Name = "cpyfunckey"
        Me.cpyfunckey.Size = New System.Drawing.Size(164, 22)
        Me.cpyfunckey.Text = "Copy Function Key"
        '
        'cpycptn
        '
        Me.cpycptn.Name = "cpycptn"
        Me.cpycptn.Size = New System.Drawing.Size(164, 22)
        Me.cpycptn.Text = "Copy Caption"
        '
        'cpycnt
        '
        Me.cpycnt.Name = "cpycnt"
        Me.cpycnt.Size = New System.Drawing.Size(164, 22)
        Me.cpycnt.Text = "Copy Content"
        '
        'btnBrowse
        '
        Me.btnBrowse.Location = New System.Drawing.Point(544, 188)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(67, 24)
        Me.btnBrowse.TabIndex = 15
        Me.btnBrowse.Text = "Browse..."
        Me.btnBrowse.UseVisualStyleBackColor = True
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'frmFuncKeys
        '
        Me.AcceptButton = Me.btnDone
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(457, 220)
        Me.Controls.Add(Me.btnBrowse)
        Me.Controls.Add(Me.tvwFunctionGroups)
        Me.Controls.Add(Me.lblMore)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnDone)
        Me.Controls.Add(Me.txtGroupName)
        Me.Controls.Add(Me.btnGroup)
        Me.Controls.Add(Me.gbxContents)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.gbxCaptions)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmFuncKeys"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Function Key Setup"
        Me.gbxCaptions.ResumeLayout(False)
        Me.gbxCaptions.PerformLayout()
        Me.mnuCaption.ResumeLayout(False)
        Me.gbxContents.ResumeLayout(False)
        Me.gbxContents.PerformLayout()
        Me.mnuContents.ResumeLayout(False)
        Me.mnuTreeCopy.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents gbxCaptions As System.Windows.Forms.GroupBox
    Friend WithEvents txtF5Caption As System.Windows.Forms.TextBox
    Friend WithEvents txtF4Caption As System.Windows.Forms.TextBox
    Friend WithEvents txtF3Caption As System.Windows.Forms.TextBox
    Friend WithEvents txtF2Caption As System.Windows.Forms.TextBox
    Friend WithEvents txtF1Caption As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents gbxContents As System.Windows.Forms.GroupBox
    Friend WithEvents txtF5Contents As System.Windows.Forms.TextBox
    Friend WithEvents txtF4Contents As System.Windows.Forms.TextBox
    Friend WithEvents txtF3Contents As System.Windows.Forms.TextBox
    Friend WithEvents txtF2Contents As System.Windows.Forms.TextBox
    Friend WithEvents txtF1Contents As System.Windows.Forms.TextBox
    Friend WithEvents btnGroup As System.Windows.Forms.Button
    Friend WithEvents txtGroupName As System.Windows.Forms.TextBox
    Friend WithEvents btnDone As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents lblMore As System.Windows.Forms.Label
    Friend WithEvents mnuContents As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ctlc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents bell As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tab As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lf As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cr As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents esc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pause1000 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pause50 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pause As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents repeat As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents capton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents capoff As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents funckey As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tmron As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tmroff As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cksum As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents var As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tvwFunctionGroups As System.Windows.Forms.TreeView
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents crlf As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTreeCopy As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cpygrp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cpyfunckey As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cpycptn As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cpycnt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCaption As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cut As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents copy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents paste As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents selectall As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents undo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents redo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents clear As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents clrGrp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents clrF1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents clrF2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents clrF3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents clrF4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents clrF5 As System.Windows.Forms.ToolStripMenuItem
End Class
