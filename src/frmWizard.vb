Imports System.Xml
Imports System.IO
Imports System.Threading
Imports acs.vbAccelerator.Components.Win32

Namespace acs
Partial Public Class frmWizard
    Inherits System.Windows.Forms.Form


#Region " Member variables "

    ''' <summary>
    ''' WithEvents lets the Handles clause on the gesture handler attach as soon as the filter is
    ''' assigned at load.
    ''' </summary>
    Private WithEvents m_objMouseGestureFilter As MouseGestureFilter
    ''' <summary>
    ''' WithEvents is needed for the Handles clause on the tray double-click handler.
    ''' </summary>
    Friend WithEvents m_objNotifyIcon As System.Windows.Forms.NotifyIcon

    ''' <summary>
    ''' Loads the small cover of the selected result; StopAllThreads aborts it.
    ''' </summary>
    Private m_objPreviewThread As Thread

    ' config variables, read and written by LoadSettings and SaveSettings
    Private m_blnAskBeforeClosing As Boolean
    Private m_blnShowPreview As Boolean
    Private m_blnShowWelcomeScreen As Boolean
    Private m_blnIncludeParentFolder As Boolean
    Private m_blnMinimizeToTray As Boolean
    Private m_intRequestTimeout As Integer
    Private m_strExportSchemeImages As String
    Private m_strExportSchemeTracks As String
    Private m_strExportSchemeXML As String

#End Region


#Region " Properties "

    Public Property AskBeforeClosing() As Boolean
        Get
            Return m_blnAskBeforeClosing
        End Get
        Set(ByVal Value As Boolean)
            m_blnAskBeforeClosing = Value
        End Set
    End Property

    Public Property IncludeParentFolder() As Boolean
        Get
            Return m_blnIncludeParentFolder
        End Get
        Set(ByVal Value As Boolean)
            m_blnIncludeParentFolder = Value
        End Set
    End Property

    Public Property MinimizeToTray() As Boolean
        Get
            Return m_blnMinimizeToTray
        End Get
        Set(ByVal Value As Boolean)
            m_blnMinimizeToTray = Value
        End Set
    End Property

    Public Property ShowWelcomeScreen() As Boolean
        Get
            Return m_blnShowWelcomeScreen
        End Get
        Set(ByVal Value As Boolean)
            m_blnShowWelcomeScreen = Value
        End Set
    End Property

    ''' <summary>
    ''' Shows or hides the small preview beside the results. Hidden, its width goes to the results
    ''' list, and the toggle moves to the right edge with its arrow turned.
    ''' </summary>
    Public Property ShowPreview() As Boolean
        Get
            Return m_blnShowPreview
        End Get
        Set(ByVal Value As Boolean)
            m_blnShowPreview = Value

            Me.picPreview.Visible = Value
            Me.lvwPreviewContainer.Visible = Value
            Me.picTogglePreview.Image = IIf(Value, Me.picToggleRight.Image, Me.picToggleLeft.Image)

            ' the designer leaves 13 pixels between the toggle and the preview's frame
            Me.picTogglePreview.Left = IIf(Value, Me.lvwPreviewContainer.Left - 13, Me.lvwPreviewContainer.Right - Me.picTogglePreview.Width)
            Me.lvwResults.Width = Me.picTogglePreview.Left + 1 - Me.lvwResults.Left
        End Set
    End Property

    ''' <summary>
    ''' Timeout of every web request, in milliseconds.
    ''' </summary>
    Public Property RequestTimeout() As Integer
        Get
            Return m_intRequestTimeout
        End Get
        Set(ByVal Value As Integer)
            m_intRequestTimeout = Value
        End Set
    End Property

    ' The export schemes name exported files; <A> stands for the artist and <B> for the album.
    Public Property ExportSchemeImages() As String
        Get
            Return m_strExportSchemeImages
        End Get
        Set(ByVal Value As String)
            m_strExportSchemeImages = Value
        End Set
    End Property

    Public Property ExportSchemeTracks() As String
        Get
            Return m_strExportSchemeTracks
        End Get
        Set(ByVal Value As String)
            m_strExportSchemeTracks = Value
        End Set
    End Property

    Public Property ExportSchemeXML() As String
        Get
            Return m_strExportSchemeXML
        End Get
        Set(ByVal Value As String)
            m_strExportSchemeXML = Value
        End Set
    End Property

#End Region


#Region " Form-Events "

    Private Sub frmWizard_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' set default actions for enter and escape
        Me.AcceptButton = Me.btnNext
        ' Escape goes through btnClose, which stops the threads before closing.
        Me.CancelButton = Me.btnClose

        ' load general settings
        Me.LoadSettings()

        ' initialize and activate mouse gesture filter
        Me.m_objMouseGestureFilter = New MouseGestureFilter
        ' The filter sees messages for the whole application, so it has to be removed again when
        ' the form closes.
        Application.AddMessageFilter(Me.m_objMouseGestureFilter)

        ' create the tray icon, shown while the form is minimized to tray
        Me.m_objNotifyIcon = New NotifyIcon(Me.components)

        ' set current version number
        Me.lblAboutVersion.Text = "Version " + Application.ProductVersion

        ' set copyright infos with links
        With Me.lblAboutCopyright
            .Text = "Copyright © 2004 by Jonas Berger (Website). All rights reserved."
            ' Start and length are character offsets into the text set above, so changing that
            ' text means recounting both links.
            .Links.Add(20, 12, "mailto:jonas@berger.example")
            .Links.Add(34, 7, "http://www.berger.example")
        End With

        Me.ShowStep(IIf(Me.ShowWelcomeScreen, 0, 1))    ' change step and enable/disable buttons

    End Sub

    ''' <summary>
    ''' Setting e.Cancel keeps the form open, so the Closed handler does not run.
    ''' </summary>
    Private Sub frmWizard_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        ' check settings
        If Me.AskBeforeClosing Then

            ' show message
            If MessageBox.Show("Do you want to close the application?", "Amazon Cover Search", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then e.Cancel = True

        End If

    End Sub

    ''' <summary>
    ''' Threads are stopped first, before the filter and fields they might use are released.
    ''' </summary>
    Private Sub frmWizard_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed

        ' stop all threads
        Me.StopAllThreads()

        ' save general settings
        Me.SaveSettings()

        ' inactivate and dispose mouse gesture filter
        Application.RemoveMessageFilter(Me.m_objMouseGestureFilter)
        Me.m_objMouseGestureFilter = Nothing

        ' dispose thread
        Me.m_objPreviewThread = Nothing

        ' dispose resultsXML
        Me.m_objResultsXML = Nothing

        ' dispose notifyicon
        Me.m_objNotifyIcon = Nothing

        ' clear config variables
        Me.m_blnAskBeforeClosing = False
        Me.m_blnShowPreview = False
        Me.m_blnShowWelcomeScreen = False
        Me.m_blnIncludeParentFolder = False
        Me.m_blnMinimizeToTray = False
        Me.m_intRequestTimeout = 0

        ' Application.Exit ends the message loop for every form, not just this one.
        Application.Exit()  ' close application

    End Sub

    Private Sub frmWizard_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp

        ' Backspace inside the keyword box must edit text, so it only navigates back when another
        ' control has focus.
        If Not Me.ActiveControl.Name = "cmbKeywords" Then

            ' check for backspace-press and if back-button is enabled
            If e.KeyCode = Keys.Back AndAlso Me.btnBack.Enabled Then Me.btnBack_Click(sender, Nothing) : e.Handled = True

        End If

        ' check for ctrl+i (copy image info)
        If e.Control And e.KeyCode = Keys.I Then

            ' declare variables
            Dim strClipboard As String = ""

            ' artist-link and cover-link
            strClipboard = strClipboard + ("[QUOTE][URL=" & Me.objBuyIt.Links(0).LinkData & "][IMG]" & Me.picCoverLarge.Tag & "[/IMG][/URL]" & vbCrLf)
            strClipboard = strClipboard + vbCrLf

            ' album line in BB-code
            strClipboard = strClipboard + "[B]Album[/B] " + vbCrLf
            ' The artist and " - " are added only when an artist is shown, giving "Artist - Title"
            ' or just "Title".
            strClipboard = strClipboard + ("[URL=" & Me.objBuyIt.Links(0).LinkData & "]" & IIf(Not Me.lblArtist.Text = "", Me.lblArtist.Text + " - ", "") & Me.lblTitle.Text & "[/URL]" & vbCrLf)

            ' track line in BB-code
            If Me.lvwTracks.SelectedItems.Count > 0 Then
                strClipboard = strClipboard + "[B]Track[/B] " + vbCrLf
                ' Only the first selected track is used. No line break follows, so [/QUOTE] ends
                ' up on the same line.
                strClipboard = strClipboard + " " + Me.lvwTracks.SelectedItems(0).Text + " - " + Me.lvwTracks.SelectedItems(0).SubItems(1).Text
            End If
            strClipboard = strClipboard + "[/QUOTE]" + vbCrLf

            ' hint line with link to homepage
            strClipboard = strClipboard + "[SIZE=1]Powered by [B][COLOR=orange][URL=http://www.berger.example/acs.php]Amazon Cover Search[/URL][/COLOR][/B] v" + Application.ProductVersion + "[/SIZE]" + vbCrLf

            ' copy formatted text to clipboard
            Clipboard.SetDataObject(strClipboard)
        End If

    End Sub

#End Region

#Region " Form-Resize-Events "

    ''' <summary>
    ''' Hiding removes the form from the taskbar, and the tray icon's double-click brings it back.
    ''' While the icon is in the tray the form is hidden already; showing it again raises Resize.
    ''' </summary>
    Private Sub frmWizard_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize

        ' check if form should be minimized to tray
        If Me.MinimizeToTray AndAlso Me.WindowState = FormWindowState.Minimized AndAlso Not Me.m_objNotifyIcon.Visible Then

            ' hide form
            Me.Hide()

            ' show notifyicon
            With Me.m_objNotifyIcon
                ' A NotifyIcon with no Icon is not shown in the tray.
                .Icon = Me.Icon
                ' NotifyIcon.Text accepts at most 63 characters.
                .Text = "Amazon Cover Search"
                .Visible = True
            End With

        End If

    End Sub

#End Region

#Region " Welcome Tab "

    Private Sub chkDontShowWelcome_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkDontShowWelcome.CheckedChanged

        Me.ShowWelcomeScreen = Not Me.chkDontShowWelcome.Checked

    End Sub

#End Region

#Region " Criteria Tab "

    Private Sub picTogglePreview_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picTogglePreview.Click

        Me.ShowPreview = Not Me.ShowPreview

    End Sub

#End Region

#Region " Header-Panel (paint) "

    Private Sub pnlHeader_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlHeader.Paint

        With e.Graphics
            ' A dark line with a light line just below it draws an etched separator along the
            ' bottom edge.
            .DrawLine(SystemPens.ControlDark, 0, Me.pnlHeader.Height - 2, Me.pnlHeader.Width, Me.pnlHeader.Height - 2)
            .DrawLine(SystemPens.ControlLightLight, 0, Me.pnlHeader.Height - 1, Me.pnlHeader.Width, Me.pnlHeader.Height - 1)
        End With

    End Sub

#End Region

#Region " Header-Panel (support) "

    Private Sub lblTitle_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblTitle1.Click, lblTitle2.Click

        ' display support-form
        Dim frmSupport As New frmSupport
        frmSupport.ShowDialog(Me)
        frmSupport.Dispose()

    End Sub

#End Region

#Region " Button-Panel (paint) "

    Private Sub pnlButtons_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlButtons.Paint

        With e.Graphics
            ' Same etched separator, drawn along the top edge.
            .DrawLine(SystemPens.ControlDark, 0, 0, Me.pnlButtons.Width, 0)
            .DrawLine(SystemPens.ControlLightLight, 0, 1, Me.pnlButtons.Width, 1)
        End With

    End Sub

#End Region

#Region " Main-Toolbar "

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click

        ' stop all threads
        Me.StopAllThreads()

        Me.Close()  ' close this form

    End Sub

    Private Sub btnNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNext.Click

        ' Select Case True runs the first case whose tab is visible. The tabs are expected to be
        ' shown one at a time.
        Select Case True

            Case Me.tabWelcome.Visible

                Me.ShowStep(1)  ' set wizard page

                Me.cmbKeywords.SelectAll()              ' select whole text in combobox
                Me.cmbKeywords.Focus()                  ' set focus on keywords field

            Case Me.tabCriteria.Visible

                ' check for blank keyfield
                If Me.cmbKeywords.Text = "" Or Me.cmbKeywords.Text = "[ Please enter one or more keywords ]" Then
                    Me.cmbKeywords.Text = "[ Please enter one or more keywords ]"   ' set errortext in combobox
                    Me.cmbKeywords.SelectAll()                                      ' select whole text in combobox

                    Me.cmbKeywords.Focus()                                          ' set focus on keywords field
                    Exit Sub                                                        ' exit here
                End If

                ' check if combobox contains value
                If Not Me.cmbKeywords.Items.Contains(Me.cmbKeywords.Text) Then
                    ' Newest term goes to the top. Once the list passes 99 entries, the last
                    ' (oldest) one is removed.
                    Me.cmbKeywords.Items.Insert(0, Me.cmbKeywords.Text)    ' add new searchTerm
                    If Me.cmbKeywords.Items.Count > 99 Then Me.cmbKeywords.Items.RemoveAt(Me.cmbKeywords.Items.Count - 1)
                End If

                ' find covers and fill listview
                Me.PopulateListview()

                Me.ShowStep(2)  ' set wizard page
                ' Selecting the first result raises SelectedIndexChanged, which starts the preview
                ' load.
                If Me.lvwResults.Items.Count > 0 And Me.lvwResults.Enabled Then Me.lvwResults.Items(0).Selected = True
                Me.lvwResults.Focus()       ' set focus on listview

            Case Me.tabResults.Visible

                ' check if covers are available
                If Me.lvwResults.SelectedItems.Count > 0 Then

                    ' update data on details-page
                    Me.PopulateDetails()

                    Me.ShowStep(3)          ' set wizard page
                    Me.tabDetails.Focus()   ' set focus details tabstrip

                End If

            ' Details is the last step, so Next does nothing here.
            Case Me.tabDetails.Visible

        End Select

    End Sub

    Private Sub btnBack_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBack.Click

        ' stop all threads
        Me.StopAllThreads()

        Select Case True

            Case Me.tabWelcome.Visible

            Case Me.tabCriteria.Visible

                Me.ShowStep(0)          ' set wizard page

            Case Me.tabResults.Visible

                Me.ShowStep(1)          ' set wizard page

                Me.cmbKeywords.SelectAll()              ' select whole text in combobox
                Me.cmbKeywords.Focus()                  ' set focus on keywords field

            Case Me.tabDetails.Visible

                Me.ShowStep(2)          ' set wizard page

                ' Going back reselects the first result, not the one that was opened.
                If Me.lvwResults.Items.Count > 0 Then Me.lvwResults.Items(0).Selected = True
                Me.lvwResults.Focus()   ' set focus on listview

        End Select

    End Sub

    Private Sub btnRestart_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRestart.Click

        ' stop all threads
        Me.StopAllThreads()

        ' set wizard page
        Me.ShowStep(IIf(Me.ShowWelcomeScreen, 0, 1))

    End Sub

#End Region

#Region " Browse-Button "

    Private Sub btnBrowse_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBrowse.Click

        With Me.objFolderBrowser
            .Description = "Please select the folder conatining the keywords."
            .RootFolder = Environment.SpecialFolder.Desktop
            .ShowNewFolderButton = False
            If .ShowDialog(Me) = DialogResult.OK Then Me.cmbKeywords.Text = Me.GetQueryFromFolderName(.SelectedPath)
        End With

    End Sub

#End Region

#Region " Image-Save "

    Private Sub btnSaveImage_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSaveImage.Click

        Dim objBitmap As Bitmap
        ' Column 1 holds the image format. It is lowercased to match the cases below.
        Dim strExtension As String = Me.lvwImages.SelectedItems(0).SubItems(1).Text.ToLower

        ' show save-dialog
        With Me.objSaveFileDialog
            .AddExtension = True
            .CheckFileExists = False
            .CheckPathExists = True
            .DefaultExt = "." + strExtension
            .FileName = Me.GetDefaultName("image") + "." + strExtension
            .Filter = "All files (*.*)|*.*"
            .FilterIndex = 0
            ' With RestoreDirectory False the current directory follows the last save folder, so
            ' CurDir opens the next dialog where the user last saved.
            .InitialDirectory = CurDir()
            .OverwritePrompt = True
            .RestoreDirectory = False
            .ShowHelp = False
            .Title = "Save Image"
            .ValidateNames = True

            If .ShowDialog(Me) = DialogResult.OK Then

                ' The Tag picks which picture box is saved. A new Bitmap is made so saving does
                ' not touch the displayed image.
                Select Case Me.lvwImages.SelectedItems(0).Tag
                    Case "Large" : objBitmap = New Bitmap(Me.picCoverLarge.Image)
                    Case "Medium" : objBitmap = New Bitmap(Me.picCoverMedium.Image)
                    Case "Small" : objBitmap = New Bitmap(Me.picCoverSmall.Image)
                End Select

                ' Only jpg, gif and png are handled here.
                Select Case strExtension
                    Case "jpg" : objBitmap.Save(.FileName, System.Drawing.Imaging.ImageFormat.Jpeg)
                    Case "gif" : objBitmap.Save(.FileName, System.Drawing.Imaging.ImageFormat.Gif)
                    Case "png" : objBitmap.Save(.FileName, System.Drawing.Imaging.ImageFormat.Png)
                End Select
                objBitmap.Dispose()
            End If
        End With

    End Sub

#End Region

#Region " XML-Save "

    Private Sub btnSaveXML_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSaveXML.Click

        Dim objXMLDocument As New XmlDocument

        ' show save-dialog
        With Me.objSaveFileDialog
            .AddExtension = True
            .CheckFileExists = False
            .CheckPathExists = True
            .DefaultExt = ".xml"
            .FileName = Me.GetDefaultName("xml") + ".xml"
            .Filter = "XML-Files (*.xml)|*.xml|All files (*.*)|*.*"
            .FilterIndex = 0
            .InitialDirectory = CurDir()
            .OverwritePrompt = True
            .RestoreDirectory = False
            .ShowHelp = False
            .Title = "Save XML"
            .ValidateNames = True

            ' The document kept in txtExport.Tag replaces the empty one created above.
            If .ShowDialog(Me) = DialogResult.OK Then objXMLDocument = Me.txtExport.Tag : objXMLDocument.Save(.FileName)
        End With

    End Sub

#End Region

#Region " Tracks-Save "

    Private Sub btnSaveTracks_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSaveTracks.Click

        ' show save-dialog
        With Me.objSaveFileDialog
            .AddExtension = True
            .CheckFileExists = False
            .CheckPathExists = True
            .DefaultExt = ".txt"
            .FileName = Me.GetDefaultName("tracks") + ".txt"
            .Filter = "All files (*.*)|*.*"
            .FilterIndex = 0
            .InitialDirectory = CurDir()
            .OverwritePrompt = True
            .RestoreDirectory = False
            .ShowHelp = False
            .Title = "Save Tracklist"
            .ValidateNames = True

            If .ShowDialog(Me) = DialogResult.OK Then

                ' open file for output
                FileOpen(1, .FileName, OpenMode.Output)

                ' loop tracks
                Dim objTrack As ListViewItem
                For Each objTrack In Me.lvwTracks.Items
                    ' Each line is the first column, " - ", then the second column.
                    PrintLine(1, objTrack.Text + " - " + objTrack.SubItems(1).Text)
                Next

                ' close file
                FileClose(1)

            End If
        End With

    End Sub

#End Region

#Region " Options "

    Private Sub btnOptions_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOptions.Click

        ' display options-form
        Dim frmOptions As New frmOptions

        ' check user click
        If frmOptions.ShowDialog(Me) = DialogResult.OK Then

            ' load settings to fields
            Me.AskBeforeClosing = frmOptions.chkAskBeforeClosing.Checked
            Me.IncludeParentFolder = frmOptions.chkIncludeParentFolder.Checked
            Me.MinimizeToTray = frmOptions.chkMinimizeToTray.Checked
            Me.ExportSchemeImages = frmOptions.txtImages.Text
            Me.ExportSchemeTracks = frmOptions.txtTracks.Text
            Me.ExportSchemeXML = frmOptions.txtXML.Text

        End If

        ' dispose form
        frmOptions.Dispose()
        ' A form shown with ShowDialog is not disposed on close, so it is disposed here after its
        ' values were read.
        frmOptions = Nothing

    End Sub

#End Region

#Region " Combobox Autocompletion "

    Private Sub cmbKeywords_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbKeywords.KeyPress

        ' Control characters such as backspace keep their default behaviour.
        If Char.IsControl(e.KeyChar) Then Return

        Dim index As Integer
        Dim s As String

        With Me.cmbKeywords

            ' Make sure any previously selected text is replaced when adding the typed character 
            ' to the existing prefix string.
            s = .Text.Substring(0, .SelectionStart) & e.KeyChar

            ' Use the extended search function to find a string beginning with the supplied 
            ' search string. The current selection is ignored.
            index = .FindStringExact(s)
            ' If the search is successful... 
            If index = ListBox.NoMatches Then
                index = .FindString(s)
            End If
            ' With no match, Handled stays False and the character is typed normally.
            If index = ListBox.NoMatches Then Return

            ' ...select the matching item... 
            .SelectedIndex = index

            ' ...reset the current selection to include the rest of the matching text... 
            .SelectionStart = s.Length
            ' The untyped remainder stays selected so the next keystroke replaces it. For example,
            ' s = "bee" against "beethoven" gives start 3 and length 6.
            .SelectionLength = .Text.Length - .SelectionStart

            ' ...and prevent the default selection behavior from occuring. 
            e.Handled = True

        End With

    End Sub

#End Region

#Region " Combobox Drop "

    Private Sub cmbKeywords_DragEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cmbKeywords.DragEnter

        ' Only file drops are accepted. Other data leaves the effect at None.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        End If

    End Sub

    Private Sub cmbKeywords_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cmbKeywords.DragDrop

        ' Only the first dropped path is used.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then Me.cmbKeywords.Text = Me.GetQueryFromFolderName(e.Data.GetData(DataFormats.FileDrop)(0))

    End Sub

#End Region

#Region " Reviews (buy it) "

    Private Sub objBuyIt_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles objBuyIt.LinkClicked

        ' handle link-click
        Me.mnuBuyItOpen_Click(sender, Nothing)

    End Sub

    Private Sub mnuBuyItCopyShortcut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuBuyItCopyShortcut.Click

        Clipboard.SetDataObject(Me.objBuyIt.Links(0).LinkData)

    End Sub

    Private Sub mnuBuyItOpen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuBuyItOpen.Click

        ' wrap in try/catch
        Try

            ' Any error from opening the link is ignored.
            Process.Start(Me.objBuyIt.Links(0).LinkData)

        Catch ex As Exception

        End Try

    End Sub

#End Region

#Region " Results-List "

    Private Sub lvwResults_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwResults.SelectedIndexChanged

        If Me.lvwResults.SelectedItems.Count > 0 Then

            ' show small preview-image
            Dim objItem As XmlNode = CType(Me.lvwResults.SelectedItems(0).Tag, XmlNode)
            Dim strImageUrl As String = Main.GetDetailText(objItem, "ImageUrlSmall")

            If Not strImageUrl = "" Then

                ' abort thread if it's still running
                If Not Me.m_objPreviewThread Is Nothing Then Me.m_objPreviewThread.Abort()

                ' start thread
                Me.m_objPreviewThread = New Thread(AddressOf LoadPreviewImageThread)
                Me.m_objPreviewThread.Start()

            End If

        End If

    End Sub

    Private Sub lvwResults_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwResults.DoubleClick

        ' A double-click acts like Next, and only while Next is enabled.
        If Me.btnNext.Enabled Then Me.btnNext_Click(sender, Nothing)

    End Sub

#End Region

#Region " Details-Review (content change) "

    Private Sub lvwReviews_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwReviews.SelectedIndexChanged

        If Me.lvwReviews.SelectedItems.Count > 0 Then

            ' tag contains text
            Me.txtReview.Text = Me.lvwReviews.SelectedItems(0).Tag

        End If

    End Sub

#End Region

#Region " Details-Images (content change and drag) "

    Private Sub lvwImages_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwImages.SelectedIndexChanged

        Me.btnSaveImage.Enabled = lvwImages.SelectedItems.Count > 0

    End Sub

    Private Sub picCoverOverview_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picCoverOverview.MouseDown

        Dim objBitmap As Bitmap

        ' check for image (large, medium, small)
        If Not Me.picCoverLarge.Image Is Nothing Then : objBitmap = New Bitmap(Me.picCoverLarge.Image)
        ElseIf Not Me.picCoverMedium.Image Is Nothing Then : objBitmap = New Bitmap(Me.picCoverMedium.Image)
        ElseIf Not Me.picCoverSmall.Image Is Nothing Then : objBitmap = New Bitmap(Me.picCoverSmall.Image)
        Else
            Exit Sub
        End If

        ' save image to disk (for dragging)
        Dim strFileName As String = Main.FixPath(Application.StartupPath) + Me.GetDefaultName("image") + ".jpg"
        objBitmap.Save(strFileName, Imaging.ImageFormat.Jpeg)

        ' prepare and init drag
        Dim objDropFilesArray(0) As String
        objDropFilesArray(0) = strFileName

        Dim objDataObject As New DataObject(DataFormats.FileDrop, objDropFilesArray)
        objDataObject.SetData(DataFormats.StringFormat, objDropFilesArray(0))

        ' DoDragDrop blocks until the drop finishes, so the temp file is deleted only after the
        ' target has had its chance to copy it.
        Me.picCoverOverview.DoDragDrop(objDataObject, DragDropEffects.Copy)

        ' delete temp-file
        Kill(strFileName)

        ' dispose variables
        objBitmap.Dispose()
        objBitmap = Nothing

        strFileName = Nothing
        objDropFilesArray = Nothing
        objDataObject = Nothing

    End Sub

    Private Sub picCoverLarge_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picCoverLarge.MouseDown

        Dim objBitmap As Bitmap

        ' check for image (large, medium, small)
        If Not Me.picCoverLarge.Image Is Nothing Then : objBitmap = New Bitmap(Me.picCoverLarge.Image)
        ElseIf Not Me.picCoverMedium.Image Is Nothing Then : objBitmap = New Bitmap(Me.picCoverMedium.Image)
        ElseIf Not Me.picCoverSmall.Image Is Nothing Then : objBitmap = New Bitmap(Me.picCoverSmall.Image)
        Else
            Exit Sub
        End If

        ' save image to disk (for dragging)
        Dim strFileName As String = Main.FixPath(Application.StartupPath) + Me.GetDefaultName("image") + ".jpg"
        objBitmap.Save(strFileName, Imaging.ImageFormat.Jpeg)

        ' prepare and init drag
        Dim objDropFilesArray(0) As String
        objDropFilesArray(0) = strFileName

        Dim objDataObject As New DataObject(DataFormats.FileDrop, objDropFilesArray)
        objDataObject.SetData(DataFormats.StringFormat, objDropFilesArray(0))

        ' DoDragDrop blocks until the drop finishes, so the temp file is deleted only after the
        ' target has had its chance to copy it.
        Me.picCoverLarge.DoDragDrop(objDataObject, DragDropEffects.Copy)

        ' delete temp-file
        Kill(strFileName)

        ' dispose variables
        objBitmap.Dispose()
        objBitmap = Nothing

        strFileName = Nothing
        objDropFilesArray = Nothing
        objDataObject = Nothing

    End Sub

#End Region

#Region " About-Panel "

    Private Sub lblAboutCopyright_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblAboutCopyright.LinkClicked

        ' wrap in try/catch
        Try

            Process.Start(e.Link.LinkData)

        Catch ex As Exception

        End Try

    End Sub

#End Region

#Region " Threads "

    Private Sub StopAllThreads()

        ' the preview thread is the only one
        If Not Me.m_objPreviewThread Is Nothing AndAlso Me.m_objPreviewThread.IsAlive Then Me.m_objPreviewThread.Abort()

    End Sub

    ''' <summary>
    ''' Loads the small cover of the selected result and shows it while the preview is on. It runs
    ''' on its own thread, so the controls are read and set through Invoke.
    ''' </summary>
    Private Sub LoadPreviewImageThread()

        Try

            Dim strImageUrl As String = Me.Invoke(New Func(Of String)(Function() Main.GetDetailText(CType(Me.lvwResults.SelectedItems(0).Tag, XmlNode), "ImageUrlSmall")))
            Dim objImage As Image = Main.LoadImageFromWeb(strImageUrl, Me.RequestTimeout)
            Me.Invoke(New MethodInvoker(Sub() If Me.ShowPreview Then Me.picPreview.Image = objImage))

        Catch ex As Exception
            ' no preview when the image cannot be loaded or the selection is gone
        End Try

    End Sub

#End Region

#Region " Search helpers "

    ''' <summary>
    ''' The search text for a folder: its name, after its parent's name while IncludeParentFolder
    ''' is on.
    ''' </summary>
    Private Function GetQueryFromFolderName(ByVal strPath As String) As String

        ' GetLastFolderName splits at backslashes
        strPath = strPath.Replace("/", "\")
        Dim strQuery As String = Main.GetLastFolderName(strPath)

        If Me.IncludeParentFolder AndAlso InStrRev(strPath, "\") > 0 Then
            strQuery = Trim(Main.GetLastFolderName(Strings.Left(strPath, InStrRev(strPath, "\") - 1)) & " " & strQuery)
        End If

        Return strQuery

    End Function

    ''' <summary>
    ''' While "Don't show undeliverable items" is checked, an item that the shop says is not
    ''' available or out of print is left out.
    ''' </summary>
    Private Function IsAvailable(ByVal strAvailability As String) As Boolean

        If Not Me.chkDontShowUndeliverable.Checked Then Return True
        strAvailability = strAvailability.ToLower
        Return InStr(strAvailability, "not available") = 0 And InStr(strAvailability, "out of print") = 0

    End Function

#End Region

#Region " Details "

    ''' <summary>
    ''' Fills the overview, tracks, reviews, images and XML pages from the selected result's node.
    ''' </summary>
    Private Sub PopulateDetails()

        Dim objNode As XmlNode = CType(Me.lvwResults.SelectedItems(0).Tag, XmlNode)
        Dim objChild As XmlNode
        Dim objItem As ListViewItem

        ' overview: books name their authors, everything else its artists
        Dim strArtist As String = ""
        For Each objChild In objNode.SelectNodes("Artists/Artist | Authors/Author")
            strArtist = strArtist & IIf(strArtist = "", "", ", ") & Main.GetDetailText(objChild.InnerText)
        Next
        Me.lblArtist.Text = strArtist
        Me.lblTitle.Text = Main.GetDetailText(objNode, "ProductName")
        Me.lblManufacturer.Text = Main.GetDetailText(objNode, "Manufacturer")
        Me.lblReleaseDate.Text = Main.GetDetailText(objNode, "ReleaseDate")
        Me.lblMedia.Text = Main.GetDetailText(objNode, "Media")
        Me.lblPrice.Text = Main.GetDetailText(objNode, "OurPrice")

        ' rating: the stars of the rounded average rating
        Dim strRating As String = Main.GetDetailText(objNode, "Reviews/AvgCustomerRating")
        If strRating = "" Then
            Me.picRating.Image = Nothing
            Me.lblRating.Text = "No reviews"
        Else
            Me.picRating.Image = Me.objImageListReviewStars.Images(CInt(Int(Val(strRating) + 0.5)))
            Me.lblRating.Text = strRating & " of 5 (" & Main.GetDetailText(objNode, "Reviews/TotalCustomerReviews") & " reviews)"
        End If

        ' buy it: the item's page in the shop
        Me.objBuyIt.Text = Me.cmbProvider.Text
        Me.objBuyIt.Links.Clear()
        Me.objBuyIt.Links.Add(0, Me.objBuyIt.Text.Length, Main.GetDetailText(objNode, "@url"))

        ' tracks
        Me.lvwTracks.Items.Clear()
        For Each objChild In objNode.SelectNodes("Tracks/Track")
            objItem = Me.lvwTracks.Items.Add(CStr(Me.lvwTracks.Items.Count + 1))
            objItem.SubItems.Add(Main.GetDetailText(objChild.InnerText))
        Next

        ' reviews: the text is kept in the tag until the review is selected
        Me.lvwReviews.Items.Clear()
        Me.txtReview.Text = ""
        For Each objChild In objNode.SelectNodes("Reviews/CustomerReview")
            objItem = Me.lvwReviews.Items.Add("", CInt(Val(Main.GetDetailText(objChild, "Rating"))))
            objItem.SubItems.Add(Main.GetDetailText(objChild, "Reviewer"))
            objItem.SubItems.Add(Main.GetDetailText(objChild, "Summary"))
            objItem.Tag = Main.GetDetailText(objChild, "Comment")
        Next

        ' images: one row for each cover there is, the largest one on the overview
        Dim objBoxes() As PictureBox = {Me.picCoverLarge, Me.picCoverMedium, Me.picCoverSmall}
        Dim strSizes() As String = {"Large", "Medium", "Small"}
        Dim intImage As Integer
        Me.lvwImages.Items.Clear()
        Me.picCoverOverview.Image = Nothing
        For intImage = 0 To 2
            Dim strUrl As String = Main.GetDetailText(objNode, "ImageUrl" & strSizes(intImage))
            Dim objImage As Image = Nothing
            Try
                If strUrl <> "" Then objImage = Main.LoadImageFromWeb(strUrl, Me.RequestTimeout)
            Catch ex As Exception
                ' a cover that cannot be loaded is left out
            End Try
            objBoxes(intImage).Image = objImage
            If Not objImage Is Nothing Then
                If Me.picCoverOverview.Image Is Nothing Then Me.picCoverOverview.Image = objImage
                objItem = Me.lvwImages.Items.Add(strSizes(intImage) & " (" & objImage.Width & " x " & objImage.Height & ")")
                If objImage.RawFormat.Equals(Imaging.ImageFormat.Gif) Then
                    objItem.SubItems.Add("gif")
                ElseIf objImage.RawFormat.Equals(Imaging.ImageFormat.Png) Then
                    objItem.SubItems.Add("png")
                Else
                    objItem.SubItems.Add("jpg")
                End If
                objItem.Tag = strSizes(intImage)
            End If
        Next
        Me.picCoverLarge.Tag = Main.GetDetailText(objNode, "ImageUrlLarge")

        ' xml: shown indented, and kept as a document for saving
        Dim objDocument As New XmlDocument
        objDocument.LoadXml(objNode.OuterXml)
        Dim objText As New StringWriter
        Dim objWriter As New XmlTextWriter(objText)
        objWriter.Formatting = Formatting.Indented
        objDocument.Save(objWriter)
        Me.txtExport.Text = objText.ToString
        Me.txtExport.Tag = objDocument

    End Sub

    ''' <summary>
    ''' The default file name of an export ("image", "tracks" or "xml") from its scheme, with <A>
    ''' replaced by the artist and <B> by the album.
    ''' </summary>
    Private Function GetDefaultName(ByVal strKind As String) As String

        Dim strScheme As String = ""
        Select Case strKind
            Case "image" : strScheme = Me.ExportSchemeImages
            Case "tracks" : strScheme = Me.ExportSchemeTracks
            Case "xml" : strScheme = Me.ExportSchemeXML
        End Select

        Return Main.RemoveIllegalChars(strScheme.Replace("<A>", Me.lblArtist.Text).Replace("<B>", Me.lblTitle.Text))

    End Function

#End Region

#Region " Mouse-Gesture "

    ''' <summary>
    ''' Gestures act like the Next, Back and Restart buttons, and only while that button is enabled.
    ''' </summary>
    Private Sub m_objMouseGestureFilter_MouseGesture(ByVal sender As Object, ByVal args As MouseGestureEventArgs) Handles m_objMouseGestureFilter.MouseGesture

        Select Case args.GestureType

            Case MouseGestureTypes.EastGesture
                If Me.btnNext.Enabled Then Me.btnNext_Click(sender, Nothing)

            Case MouseGestureTypes.WestGesture
                If Me.btnBack.Enabled Then Me.btnBack_Click(sender, Nothing)

            Case MouseGestureTypes.NorthThenWestGesture
                If Me.btnRestart.Enabled Then Me.btnRestart_Click(sender, Nothing)

        End Select

    End Sub

#End Region

#Region " NotifyIcon "

    ''' <summary>
    ''' WindowState is set after Show to restore the form from minimized. The icon goes last:
    ''' showing a form that is still minimized raises Resize, which hides it into the tray only
    ''' while the icon is not there yet.
    ''' </summary>
    Public Sub m_objNotifyIcon_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_objNotifyIcon.DoubleClick

        ' show form
        Me.Show()

        ' insert to foreground
        Me.WindowState = FormWindowState.Normal

        ' remove icon from tray
        Me.m_objNotifyIcon.Visible = False

    End Sub

#End Region


End Class
End Namespace
