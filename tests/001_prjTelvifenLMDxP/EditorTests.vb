Imports Xunit

''' <summary>
''' The parameter editors and view switches of frmMain, driven as a user drives them: a value
''' entered shows in its text box, Blue while it differs from the drive's value, and Set sends it.
''' Each test leaves the basic view as the program starts. Buttons are clicked through their
''' Click event, as a user's click raises it.
''' </summary>
Public Class EditorTests
    Public Sub New()
        Ui.Start()
    End Sub

    <Fact>
    Public Sub Spinners_ShowTheirValueMarkedPendingUntilEqualToDrive()
        Run(Sub()
                Dim iEL As Decimal = Frm.nupdnEL.Value, iMSEL As Decimal = Frm.nupdnMSEL.Value, iCAold As Decimal = Frm.nupdnCA.Value
                Frm.nupdnWT.Value = iWT + 5
                Assert.Equal(Format(iWT + 5) & "|Blue|" & (iWT + 5), Frm.txtWT.Text & "|" & Frm.txtWT.ForeColor.Name & "|" & iWTnew)
                Frm.nupdnWT.Value = iWT
                Assert.Equal(Color.Black, Frm.txtWT.ForeColor)

                ' index spinners show and send the table's value, not the index
                Frm.nupdnEL.Value = 0
                Frm.nupdnEL.Value = 3
                Assert.Equal("256|256", Frm.txtEL.Text & "|" & iELnew)
                Frm.nupdnMSELb.Value = 1
                Frm.nupdnMSELb.Value = 7
                Assert.Equal("7|128|128|128", Frm.nupdnMSEL.Value & "|" & Frm.txtMSEL.Text & "|" & Frm.txtMSELb.Text & "|" & iMSELnew)

                ' calibration values are only shown
                Frm.nupdnCA.Value = 1 - iCA
                Assert.Equal(Format(1 - iCA) & "|Blue", Frm.txtCA.Text & "|" & Frm.txtCA.ForeColor.Name)
                Frm.nupdnEL.Value = iEL
                Frm.nupdnMSEL.Value = iMSEL
                Frm.nupdnCA.Value = iCAold
            End Sub)
    End Sub

    <Fact>
    Public Sub CIBoxes_MirrorTheirTwinsAndSumTheirTags()
        Run(Sub()
                Dim iOld As Short = iCI
                Try
                    iCI = 0
                    Frm.chkCI2b.Checked = True
                    Assert.Equal("True|2|Blue|Blue", Frm.chkCI2.Checked & "|" & iCInew & "|" & Frm.fraCI.ForeColor.Name & "|" & Frm.fraCIb.ForeColor.Name)
                    Frm.chkCI1.Checked = True
                    Assert.Equal("True|3", Frm.chkCI1b.Checked & "|" & iCInew)
                    Frm.chkCI1b.Checked = False
                    Frm.chkCI2.Checked = False
                    Assert.Equal("False|False|0|Black", Frm.chkCI1.Checked & "|" & Frm.chkCI2b.Checked & "|" & iCInew & "|" & Frm.fraCIb.ForeColor.Name)
                Finally
                    iCI = iOld
                End Try
            End Sub)
    End Sub

    <Fact>
    Public Sub TypedSpeedAndCounters_CheckedLikeTheirNeighbours()
        Run(Sub()
                Frm.txtSS.Text = "2560001"
                Assert.Equal(Color.Red, Frm.txtSS.ForeColor)
                Frm.txtSS.Text = Format(intSS + 1)
                Assert.Equal((intSS + 1) & "|" & (intSS + 1) & "|Blue", Frm.nupdnSS.Value & "|" & intSSnew & "|" & Frm.txtSS.ForeColor.Name)
                Frm.txtSS.Text = "x"
                Assert.Equal(Format(intSS), Frm.txtSS.Text)

                Frm.txtC1.Text = "x"
                Assert.Equal(Color.Red, Frm.txtC1.ForeColor)
                Frm.txtC1.Text = Format(lngC1 + 7)
                Assert.Equal((lngC1 + 7) & "|Blue", lngC1new & "|" & Frm.txtC1.ForeColor.Name)
                Frm.txtC2.Text = Format(lngC2)
                Assert.Equal(Color.Black, Frm.txtC2.ForeColor)
                Frm.txtC1.Text = Format(lngC1)

                ' A number past Long's range is refused as any out-of-range control value is.
                Dim strCTL As String = Frm.txtCTLft.Text
                Frm.txtCTLft.Text = "99999999999999999999"
                Assert.Equal(Color.Red, Frm.txtCTLft.ForeColor)
                Frm.txtCTLft.Text = strCTL
            End Sub)
    End Sub

    <Fact>
    Public Sub ViewSwitch_AdvancedShowsTabsBasicShowsFrames()
        Run(Sub()
                Frm.radAdvancedMode.Checked = True
                Assert.Equal("True|False|False", Frm.tabMain.Visible & "|" & Frm.fraBasic.Visible & "|" & Frm.fraDevIDb.Visible)
                Frm.radBasicMode.Checked = True
                Assert.Equal("False|True|True", Frm.tabMain.Visible & "|" & Frm.fraBasic.Visible & "|" & Frm.fraDevIDb.Visible)
            End Sub)
    End Sub

    ''' <summary>
    ''' Factory mode is what the -f switch sets in Load; SetPARAview clears every page, and the
    ''' Factory tab must come back.
    ''' </summary>
    <Fact>
    Public Sub AppSwitch_ShowsItsPagesAndKeepsFactoryTabInFactoryMode()
        Run(Sub()
                Dim iApp As Decimal = Frm.nupdnApp.Value
                Try
                    blnFactory = True
                    Frm.tabMain.TabPages.Add(Frm.tbgFactory)
                    Frm.nupdnApp.Value = If(iApp = 2, 4, 2)
                    Frm.nupdnApp.Value = 3
                    Assert.Equal("AST|Blue|3|2|True|True", Frm.txtApp.Text & "|" & Frm.fraAppSelect.ForeColor.Name & "|" & iMMnew & "|" &
                                 Frm.TabMotion.TabPages.Count & "|" & Frm.tabMain.TabPages.Contains(Frm.tbgAccuStep) & "|" & Frm.tabMain.TabPages.Contains(Frm.tbgFactory))
                Finally
                    blnFactory = False
                    Frm.nupdnApp.Value = iApp
                    Frm.tabMain.TabPages.Remove(Frm.tbgFactory)
                    Frm.radBasicMode.Checked = True
                End Try
            End Sub)
    End Sub

    <Fact>
    Public Sub DebugButton_ShowsLastRawReply()
        Run(Sub()
                Dim strReply As String = "PR VR" & vbCrLf & "MDM 1.07" & vbCrLf & ">"
                Assert.Equal("MDM 1.07", Frm.SendToScript(strReply, "PR VR"))
                Click(Frm.zzzlblDebug)
                Assert.Equal("PR VR" & vbCrLf & "MDM 1.07" & vbCrLf & ">", Frm.lblDebug.Text)
            End Sub)
    End Sub
End Class
