''' <summary>
''' The editor settings of the active program (userctlEditor.Get_Set_Editor_Settings): font, tab
''' size, tabs and auto-indent, the colours and style of each kind of field, the device model, and
''' whether the settings apply to all programs (iApplyTo = 1). OK stores them in the editor's
''' DOCView (marked Changed) and in Doc_Win; Cancel leaves both as they were.
''' </summary>
Public Class frmEditSettings
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The kinds of field and the prefix of their DOCView members (FGnd, BGnd, Bold, Italic); ""
    ''' stands for plain text (ForeColor, BackColor, Bold, Italic).
    ''' </summary>
    Private Shared ReadOnly strElements(,) As String = {{"Text", ""}, {"Keyword", "KWd"}, {"Variable", "Var"}, {"Number", "Num"},
        {"Symbol", "Sym"}, {"String", "Txt"}, {"Comment", "Cmt"}, {"Selection", "Sel"}}
    ''' <summary>
    ''' Held as Object so each reflection SetValue from the handlers below changes this one stored
    ''' value; the editor's own DOCView stays as it was until OK.
    ''' </summary>
    Private vwEdit As Object                                                    'Boxed copy of DOCView being edited

    Private ReadOnly tlpSettings As New TableLayoutPanel With {.ColumnCount = 2, .AutoSize = True, .Location = New Point(6, 6)}
    Friend WithEvents cboFont As New ComboBox With {.Width = 160, .DropDownStyle = ComboBoxStyle.DropDown}
    Friend WithEvents nudFontSize As New NumericUpDown With {.Minimum = 6, .Maximum = 36, .DecimalPlaces = 1, .Width = 60}
    Friend WithEvents nudTabSize As New NumericUpDown With {.Minimum = 1, .Maximum = 16, .Width = 60}
    Friend WithEvents ckbTabEn As New CheckBox With {.Text = "Tabs", .AutoSize = True}
    Friend WithEvents ckbAIndnt As New CheckBox With {.Text = "Auto-Indent", .AutoSize = True}
    Friend WithEvents cboElement As New ComboBox With {.Width = 120, .DropDownStyle = ComboBoxStyle.DropDownList}
    Friend WithEvents btnForeColor As New Button With {.Text = "Text Colour...", .AutoSize = True}
    Friend WithEvents btnBackColor As New Button With {.Text = "Background...", .AutoSize = True}
    Friend WithEvents ckbBold As New CheckBox With {.Text = "Bold", .AutoSize = True}
    Friend WithEvents ckbItalic As New CheckBox With {.Text = "Italic", .AutoSize = True}
    Friend WithEvents cboDevice As New ComboBox With {.Width = 120, .DropDownStyle = ComboBoxStyle.DropDownList}
    Friend WithEvents ckbApplyAll As New CheckBox With {.Text = "Apply to all programs", .AutoSize = True}
    Friend WithEvents btnOK As New Button With {.Text = "OK"}
    Friend WithEvents btnCancel As New Button With {.Text = "Cancel", .DialogResult = DialogResult.Cancel}

    Public Sub New()
        Text = "Editor Settings"
        FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        StartPosition = FormStartPosition.CenterParent
        AutoSize = True
        AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        AcceptButton = btnOK
        CancelButton = btnCancel
        ' cboFont is a DropDown, so a typed font name that is not in this list is also kept on OK.
        For Each ff As FontFamily In FontFamily.Families
            cboFont.Items.Add(ff.Name)
        Next
        ' The list follows the rows of strElements, so fiMember can use SelectedIndex directly as
        ' the row.
        For i As Integer = 0 To strElements.GetUpperBound(0)
            cboElement.Items.Add(strElements(i, 0))
        Next
        ' The enum names are listed in declaration order, and btnOK_Click saves the list position
        ' itself as LMD_Device.
        cboDevice.Items.AddRange([Enum].GetNames(GetType(LMD_DEVICE)))
        ' The table has two columns and fills left to right, so each pair shares a row; the blank
        ' Label sits beside ckbApplyAll so OK and Cancel share the last row.
        Dim Cells() As Control = {New Label With {.Text = "Font", .AutoSize = True}, cboFont, New Label With {.Text = "Size", .AutoSize = True}, nudFontSize,
            New Label With {.Text = "Tab Size", .AutoSize = True}, nudTabSize, ckbTabEn, ckbAIndnt,
            New Label With {.Text = "Field", .AutoSize = True}, cboElement, btnForeColor, btnBackColor, ckbBold, ckbItalic,
            New Label With {.Text = "Device", .AutoSize = True}, cboDevice, ckbApplyAll, New Label, btnOK, btnCancel}
        tlpSettings.Controls.AddRange(Cells)
        Controls.Add(tlpSettings)
    End Sub

    Private Sub frmEditSettings_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With CTLe(iActiveDoc).DOCView
            ' Assigning the DOCView to an Object variable boxes a copy of it.
            vwEdit = CTLe(iActiveDoc).DOCView
            cboFont.Text = .Font.Font
            ' Setting Value outside Minimum and Maximum would throw, so the stored size is
            ' clamped. A stored 48 shows as 36, and OK then saves 36.
            nudFontSize.Value = CDec(Math.Min(Math.Max(.Font.Size, 6), 36))
            nudTabSize.Value = Math.Min(Math.Max(.TabSize, 1), 16)
            ckbTabEn.Checked = .TabEn
            ckbAIndnt.Checked = .AIndnt
        End With
        ' This raises SelectedIndexChanged, which fills the colour buttons and style boxes from
        ' the Text row. vwEdit must already be set at this point.
        cboElement.SelectedIndex = 0
        ' A stored device outside the list leaves nothing selected, and OK then keeps the stored
        ' value.
        If Doc_Win(iActiveDoc).LMD_Device >= 0 And Doc_Win(iActiveDoc).LMD_Device < cboDevice.Items.Count Then cboDevice.SelectedIndex = Doc_Win(iActiveDoc).LMD_Device
        ckbApplyAll.Checked = (iApplyTo = 1)
    End Sub

    ''' <summary>
    ''' The DOCView member of the selected kind of field: "FGnd", "BGnd", "Bold" or "Italic".
    ''' </summary>
    Private Function fiMember(ByVal strPart As String) As Reflection.FieldInfo
        ' With no selection (-1), the Text row is used.
        Dim strPrefix As String = strElements(Math.Max(cboElement.SelectedIndex, 0), 1)
        ' Text has no prefix, so "FGnd" becomes ForeColor; for Keyword, "Bold" gives KWdBold.
        If strPrefix = "" Then strPart = If(strPart = "FGnd", "ForeColor", If(strPart = "BGnd", "BackColor", strPart))
        Return GetType(EDITOR_WINDOW).GetField(strPrefix & strPart)
    End Function

    Private Sub cboElement_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboElement.SelectedIndexChanged
        ' The buttons show the colours themselves as a preview. Setting the check boxes below
        ' raises CheckedChanged, which writes the same values back.
        btnForeColor.ForeColor = CType(fiMember("FGnd").GetValue(vwEdit), Color)
        btnBackColor.BackColor = CType(fiMember("BGnd").GetValue(vwEdit), Color)
        ckbBold.Checked = CBool(fiMember("Bold").GetValue(vwEdit))
        ckbItalic.Checked = CBool(fiMember("Italic").GetValue(vwEdit))
    End Sub

    Private Sub btnColor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnForeColor.Click, btnBackColor.Click
        ' Both colour buttons share this handler, and the sender picks the foreground or
        ' background member.
        Dim fi As Reflection.FieldInfo = fiMember(If(sender Is btnForeColor, "FGnd", "BGnd"))
        Using cd As New ColorDialog With {.Color = CType(fi.GetValue(vwEdit), Color)}
            If cd.ShowDialog(Me) = DialogResult.OK Then
                ' If the colour dialog is cancelled, nothing is written and the preview is left as
                ' it was.
                fi.SetValue(vwEdit, cd.Color)
                cboElement_SelectedIndexChanged(sender, e)
            End If
        End Using
    End Sub

    Private Sub ckbStyle_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckbBold.CheckedChanged, ckbItalic.CheckedChanged
        ' The style change goes into vwEdit at once, but the editor sees it only after OK.
        fiMember(If(sender Is ckbBold, "Bold", "Italic")).SetValue(vwEdit, CType(sender, CheckBox).Checked)
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' This unboxes a copy, and the font and tab controls are written into it only here.
        Dim vw As EDITOR_WINDOW = CType(vwEdit, EDITOR_WINDOW)
        vw.Font.Font = cboFont.Text
        vw.Font.Size = CSng(nudFontSize.Value)
        vw.TabSize = CInt(nudTabSize.Value)
        vw.TabEn = ckbTabEn.Checked
        vw.AIndnt = ckbAIndnt.Checked
        ' Changed is first matched to the current view so that Equals compares only the other
        ' settings. The flag then becomes True only if something differs, and it is cleared when
        ' nothing does, even if it was set before.
        vw.Changed = CTLe(iActiveDoc).DOCView.Changed
        vw.Changed = Not vw.Equals(CTLe(iActiveDoc).DOCView)
        CTLe(iActiveDoc).DOCView = vw
        ' A selection of -1 keeps the stored device.
        If cboDevice.SelectedIndex >= 0 Then Doc_Win(iActiveDoc).LMD_Device = cboDevice.SelectedIndex
        iApplyTo = If(ckbApplyAll.Checked, 1, 0)
        ' Setting DialogResult closes the form when it is shown modally.
        DialogResult = DialogResult.OK
    End Sub
End Class
