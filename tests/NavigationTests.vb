Imports System.IO

Public Class NavigationTests

    <Fact>
    Public Sub ButtonsAndKeysMoveThroughTheSteps()
        ' The search leaves the wizard on the results step and puts the keywords at the top of the
        ' dropdown list.
        Dim wizard As frmWizard = Search("live", 0)
        Assert.True(wizard.tabResults.Visible)
        Assert.Equal("live", wizard.cmbKeywords.Items(0))
        wizard.btnNext.PerformClick()
        Assert.True(wizard.tabDetails.Visible)
        ' Details is the last step, so Next is disabled there.
        Assert.False(wizard.btnNext.Enabled)
        wizard.btnBack.PerformClick()
        Assert.True(wizard.tabResults.Visible)
        ' Focus is put on the results list so that Backspace acts as Back rather than editing
        ' text.
        wizard.ActiveControl = wizard.lvwResults
        CallMember(wizard, "OnKeyUp", New KeyEventArgs(Keys.Back))
        Assert.True(wizard.tabCriteria.Visible)
        ' With the welcome screen off, Restart leads to the criteria step.
        wizard.btnRestart.PerformClick()
        Assert.True(wizard.tabCriteria.Visible)

        wizard.ShowWelcomeScreen = True
        wizard.btnRestart.PerformClick()
        Assert.True(wizard.tabWelcome.Visible)
        ' ProcessDialogKey is protected, so it is called through reflection. Enter on the welcome
        ' step acts as Next.
        CallMember(wizard, "ProcessDialogKey", Keys.Enter)
        Assert.True(wizard.tabCriteria.Visible)
        ' In the keywords box Backspace edits the text, so the wizard must stay on criteria.
        wizard.ActiveControl = wizard.cmbKeywords
        CallMember(wizard, "OnKeyUp", New KeyEventArgs(Keys.Back))
        Assert.True(wizard.tabCriteria.Visible)

        ' Escape closes the form without a question, since StartWizard wrote AskBeforeClosing=0.
        ' DoEvents lets the disposal finish before the check.
        CallMember(wizard, "ProcessDialogKey", Keys.Escape)
        Application.DoEvents()
        Assert.True(wizard.IsDisposed)
    End Sub

    <Fact>
    Public Sub EmptyKeywordsShowAHintAndStayOnCriteria()
        ' With empty keywords Next does not search. The box shows the hint instead, and the hint
        ' never enters the keyword list, whose count stays 0.
        Dim wizard As frmWizard = Search("", 0)
        Assert.True(wizard.tabCriteria.Visible)
        Assert.Equal("[ Please enter one or more keywords ]", wizard.cmbKeywords.Text)
        wizard.btnNext.PerformClick()
        Assert.True(wizard.tabCriteria.Visible)
        Assert.Equal(0, wizard.cmbKeywords.Items.Count)
        CloseWizard(wizard)
    End Sub

    <Fact>
    Public Sub NewKeywordsGoOnTopOfAListOf99()
        ' Writes 99 MRU entries, keyword00 to keyword98, holding old0 to old98.
        Dim wizard As frmWizard = StartWizard("ShowWelcome=0", "[MRU]", String.Join(vbLf, Enumerable.Range(0, 99).Select(Function(i) "keyword" & i.ToString("00") & "=old" & i)))
        UseShop()
        wizard.cmbKeywords.Text = "old5"
        wizard.btnNext.PerformClick()
        ' Searching for an entry already in the list leaves the order as loaded, so old0 stays
        ' first.
        Assert.Equal("old0", wizard.cmbKeywords.Items(0))
        wizard.btnBack.PerformClick()
        wizard.cmbKeywords.Text = "newest"
        ' A new keyword goes on top and the list stays at 99. Worked example: "newest" is at 0,
        ' old0 to old97 follow at 1 to 98, and old98 is dropped.
        wizard.btnNext.PerformClick()
        Assert.Equal(99, wizard.cmbKeywords.Items.Count)
        Assert.Equal("newest", wizard.cmbKeywords.Items(0))
        Assert.Equal("old97", wizard.cmbKeywords.Items(98))
        CloseWizard(wizard)
    End Sub

    <Fact>
    Public Sub TypingCompletesFromTheList()
        Dim wizard As frmWizard = StartWizard("ShowWelcome=0", "[MRU]", "keyword00=beethoven", "keyword01=bach")
        wizard.cmbKeywords.Focus()
        ' OnKeyPress is protected, so it is called by reflection. "b" completes to the first match
        ' in list order, "beethoven".
        CallMember(wizard.cmbKeywords, "OnKeyPress", New KeyPressEventArgs("b"c))
        Assert.Equal("beethoven", wizard.cmbKeywords.Text)
        CallMember(wizard.cmbKeywords, "OnKeyPress", New KeyPressEventArgs("a"c))
        Assert.Equal("bach", wizard.cmbKeywords.Text)
        ' The typed "ba" now matches "bach", and the caret sits after the two typed letters.
        Assert.Equal(2, wizard.cmbKeywords.SelectionStart)
        CloseWizard(wizard)
    End Sub

    <Fact>
    Public Sub ADroppedFolderFillsTheQueryWithOrWithoutItsParent()
        Dim wizard As frmWizard = StartWizard("ShowWelcome=0")
        Dim drop As New DataObject(DataFormats.FileDrop, New String() {"/music/Mira Holt/Quiet Songs"})
        Dim enter As New DragEventArgs(drop, 0, 0, 0, DragDropEffects.All, DragDropEffects.None)
        ' A file-drop drag is accepted as Copy.
        CallMember(wizard.cmbKeywords, "OnDragEnter", enter)
        Assert.Equal(DragDropEffects.Copy, enter.Effect)
        CallMember(wizard.cmbKeywords, "OnDragDrop", New DragEventArgs(drop, 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
        ' Without the parent-folder option, only the last folder name becomes the query.
        Assert.Equal("Quiet Songs", wizard.cmbKeywords.Text)

        wizard.IncludeParentFolder = True
        CallMember(wizard.cmbKeywords, "OnDragDrop", New DragEventArgs(drop, 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
        ' With IncludeParentFolder set, the parent and the folder names are joined with a space.
        Assert.Equal("Mira Holt Quiet Songs", wizard.cmbKeywords.Text)
        ' A bare name with no separator comes back unchanged.
        Assert.Equal("Songs", CallMember(wizard, "GetQueryFromFolderName", "Songs"))
        CloseWizard(wizard)
    End Sub

    <Fact>
    Public Sub DontShowWelcomeIsRemembered()
        Dim wizard As frmWizard = StartWizard()
        ' Checking the box is stored on close as ShowWelcome=0. OpenWizard does not rewrite the
        ' settings file, so the next start reads the value back and opens on criteria.
        wizard.chkDontShowWelcome.Checked = True
        CloseWizard(wizard)
        Assert.Contains("ShowWelcome=0", File.ReadAllText(SettingsPath))
        wizard = OpenWizard()
        Assert.True(wizard.tabCriteria.Visible)
        Assert.True(wizard.chkDontShowWelcome.Checked)
        CloseWizard(wizard)
    End Sub

    <Fact>
    Public Sub CloseAsksFirstWhileAskBeforeClosingIsOn()
        Dim wizard As frmWizard = StartWizard("AskBeforeClosing=1")
        Assert.True(wizard.AskBeforeClosing)
        Dim asked As Boolean
        ' Setting DialogResult closes the message box with No, which must keep the wizard open.
        AnswerDialog("MessageBoxForm", Sub(box)
                                           asked = True
                                           box.DialogResult = DialogResult.No
                                       End Sub)
        wizard.btnClose.PerformClick()
        Assert.True(asked)
        Assert.False(wizard.IsDisposed)
        ' CloseWizard clears AskBeforeClosing first, so this close goes through without asking.
        CloseWizard(wizard)
        Assert.True(wizard.IsDisposed)
    End Sub

    <Fact>
    Public Sub MinimizesToTrayAndComesBack()
        Dim wizard As frmWizard = StartWizard("MinimizeToTray=1")
        wizard.WindowState = FormWindowState.Minimized
        ' Hiding to the tray happens through window messages, so WaitFor pumps them for up to 20
        ' seconds until the window is hidden.
        WaitFor(Function() Not wizard.Visible)
        Assert.False(wizard.Visible)
        Assert.True(wizard.m_objNotifyIcon.Visible, "hidden in the tray")
        ' The tray icon's double-click handler is called directly. It must restore the window to
        ' Normal and hide the icon again.
        wizard.m_objNotifyIcon_DoubleClick(wizard.m_objNotifyIcon, EventArgs.Empty)
        WaitFor(Function() wizard.WindowState = FormWindowState.Normal)
        Assert.True(wizard.Visible, "back from the tray")
        Assert.Equal(FormWindowState.Normal, wizard.WindowState)
        Assert.False(wizard.m_objNotifyIcon.Visible)
        CloseWizard(wizard)
    End Sub

    <Fact>
    Public Sub TheHeaderOpensTheSupportDialog()
        Dim wizard As frmWizard = StartWizard()
        Dim opened As Boolean
        AnswerDialog("frmSupport", Sub(support)
                                       opened = True
                                       CType(support, frmSupport).btnClose.PerformClick()
                                   End Sub)
        ' The header label's protected OnClick opens frmSupport modally, and the armed answer
        ' closes it so the call returns.
        CallMember(wizard.lblTitle2, "OnClick", EventArgs.Empty)
        Assert.True(opened)
        CloseWizard(wizard)
    End Sub

End Class
