Imports System.IO

Public Class SettingsTests

    <Fact>
    Public Sub OptionsShowTheStoredValuesApplyThemAndKeepThemForTheNextStart()
        ' StartWizard adds AskBeforeClosing=0, so the dialog must show it unchecked.
        ' RememberWindow and the XML scheme "<A> - <B>" come from defaults.
        Dim wizard As frmWizard = StartWizard("MinimizeToTray=1", "TracksExportScheme=<B> tracks")
        Dim shown As Boolean
        AnswerDialog("frmOptions", Sub(dialog)
                                       Dim options As frmOptions = dialog
                                       ' All the checks are gathered into one flag, which is
                                       ' asserted after the modal dialog has closed.
                                       shown = options.chkMinimizeToTray.Checked AndAlso Not options.chkAskBeforeClosing.Checked AndAlso
                                           options.chkRememberWindow.Checked AndAlso options.txtTracks.Text = "<B> tracks" AndAlso options.txtXML.Text = "<A> - <B>"
                                       options.chkIncludeParentFolder.Checked = True
                                       options.txtXML.Text = "<A> xml"
                                       options.btnOK.PerformClick()
                                   End Sub)
        wizard.btnOptions.PerformClick()
        Assert.True(shown)
        ' OK applies the changes to the wizard and writes them to the settings file at once,
        ' before any close.
        Assert.True(wizard.IncludeParentFolder)
        Assert.True(wizard.MinimizeToTray)
        Assert.Equal("<A> xml", wizard.ExportSchemeXML)
        Assert.Equal("<B> tracks", wizard.ExportSchemeTracks)
        Assert.Equal(1, New IniFile(SettingsPath).GetInteger("Settings", "IncludeParentFolder", 0))
        CloseWizard(wizard)

        ' OpenWizard does not rewrite the file, so this start reads what OK and the close stored.
        wizard = OpenWizard()
        Assert.True(wizard.IncludeParentFolder)
        Assert.Equal("<A> xml", wizard.ExportSchemeXML)
        CloseWizard(wizard)
    End Sub

    <Fact>
    Public Sub CancelledOptionsChangeNothingInTheWizard()
        Dim wizard As frmWizard = StartWizard()
        AnswerDialog("frmOptions", Sub(dialog)
                                       ' A change followed by Cancel must leave the image scheme
                                       ' at its default.
                                       CType(dialog, frmOptions).txtImages.Text = "changed"
                                       CType(dialog, frmOptions).btnCancel.PerformClick()
                                   End Sub)
        wizard.btnOptions.PerformClick()
        Assert.Equal("<A> - <B>", wizard.ExportSchemeImages)
        CloseWizard(wizard)
    End Sub

    <Fact>
    Public Sub CriteriaAndWindowComeBackAtTheNextStart()
        Dim wizard As frmWizard = StartWizard()
        wizard.cmbKeywords.Items.AddRange(New Object() {"alpha", "beta"})
        wizard.cmbProvider.SelectedIndex = 2
        wizard.cmbCatalog.SelectedIndex = 4
        wizard.cmbResults.SelectedIndex = 3
        wizard.chkDontShowUndeliverable.Checked = True
        ' The protected OnClick of the toggle picture switches ShowPreview off.
        CallMember(wizard.picTogglePreview, "OnClick", EventArgs.Empty)
        Assert.False(wizard.ShowPreview)
        wizard.Size = New Size(700, 520)
        CloseWizard(wizard)

        Dim settings As New IniFile(SettingsPath)
        Assert.Equal("beta", settings.GetString("MRU", "keyword01", ""))
        Assert.Equal(0, settings.GetInteger("Settings", "ShowUndeliverable", 1))
        Assert.Equal(700, settings.GetInteger("Settings", "WindowW", 0))
        ' Closing writes every setting: the second keyword under keyword01, ShowUndeliverable
        ' inverted to 0, and the width. It also writes RequestTimeout with 120000, although the
        ' test never set it.
        Assert.Equal(120000, settings.GetInteger("Settings", "RequestTimeout", 0))

        wizard = OpenWizard()
        ' The next start restores the keyword list, each combo index, the checkbox, the hidden
        ' preview and the window size.
        Assert.Equal(New Object() {"alpha", "beta"}, wizard.cmbKeywords.Items.Cast(Of Object).ToArray())
        Assert.Equal(2, wizard.cmbProvider.SelectedIndex)
        Assert.Equal(4, wizard.cmbCatalog.SelectedIndex)
        Assert.Equal(3, wizard.cmbResults.SelectedIndex)
        Assert.True(wizard.chkDontShowUndeliverable.Checked)
        Assert.False(wizard.ShowPreview)
        Assert.False(wizard.picPreview.Visible)
        Assert.Equal(New Size(700, 520), wizard.Size)
        CloseWizard(wizard)
    End Sub

    <Fact>
    Public Sub IniFileGivesDefaultsForWhatIsMissingAndKeepsTheOtherKeys()
        Dim path As String = IO.Path.GetTempFileName()
        ' The temporary file is deleted so IniFile starts without one.
        File.Delete(path)
        Dim ini As New IniFile(path)
        ' A missing key returns the default passed in.
        Assert.Equal(7, ini.GetInteger("Settings", "Missing", 7))
        Assert.Equal("none", ini.GetString("Settings", "Missing", "none"))
        ini.WriteString("Settings", "Name", "x y")
        ini.WriteInteger("Settings", "Count", 5)
        ini.WriteString("MRU", "keyword00", "a")
        ' A new instance reads from disk, which proves the writes were saved and that keys in
        ' other sections survived.
        ini = New IniFile(path)
        Assert.Equal("x y", ini.GetString("Settings", "Name", ""))
        Assert.Equal(5, ini.GetInteger("Settings", "Count", 0))
        Assert.Equal("a", ini.GetString("MRU", "keyword00", ""))
        Assert.Equal("none", ini.GetString("MRU", "keyword01", "none"))
        ' A value that is not an integer, here "x y", makes GetInteger return the default 3.
        Assert.Equal(3, ini.GetInteger("Settings", "Name", 3))
        ' Values are stored as plain key=value lines.
        Assert.Contains("Count=5", File.ReadAllText(path))
        File.Delete(path)
    End Sub

    <Fact>
    Public Sub ShowUndeliverableIsStoredInvertedAndDefaultsToShown()
        Dim wizard As frmWizard = StartWizard()
        ' Undeliverable items are shown by default. On close the checkbox is stored inverted,
        ' unchecked as ShowUndeliverable=1.
        Assert.False(wizard.chkDontShowUndeliverable.Checked)
        CloseWizard(wizard)
        Assert.Equal(1, New IniFile(SettingsPath).GetInteger("Settings", "ShowUndeliverable", 0))
        wizard = StartWizard("ShowUndeliverable=0")
        ' A stored 0 checks the box on the next start.
        Assert.True(wizard.chkDontShowUndeliverable.Checked)
        CloseWizard(wizard)
    End Sub

    <Fact>
    Public Sub RememberWindowOffLeavesTheBoundsAlone()
        ' With RememberWindow=0 the stored width is not applied, and resizing does not overwrite
        ' the stored 900 on close.
        Dim wizard As frmWizard = StartWizard("RememberWindow=0", "WindowW=900", "WindowH=700")
        Assert.NotEqual(900, wizard.Width)
        wizard.Size = New Size(640, 500)
        CloseWizard(wizard)
        Assert.Equal(900, New IniFile(SettingsPath).GetInteger("Settings", "WindowW", 0))
    End Sub

    <Fact>
    Public Sub TheKeywordListStopsAtTheFirstGap()
        ' Keys are read in order until the first missing one. keyword02 is absent, so keyword03 is
        ' never loaded.
        Dim wizard As frmWizard = StartWizard("[MRU]", "keyword00=a", "keyword01=b", "keyword03=d")
        Assert.Equal(New Object() {"a", "b"}, wizard.cmbKeywords.Items.Cast(Of Object).ToArray())
        CloseWizard(wizard)
    End Sub

End Class
