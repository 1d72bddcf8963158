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

#End Region


#Region " Form-Events "

    Private Sub frmWizard_Load(ByVal sender As Object, ByVal e As System.EventArgs)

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
    Private Sub frmWizard_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)

        ' check settings
        If Me.AskBeforeClosing Then

            ' show message
            If MessageBox.Show("Do you want to close the application?", "Amazon Cover Search", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then e.Cancel = True

        End If

    End Sub

    ''' <summary>
    ''' Threads are stopped first, before the filter and fields they might use are released.
    ''' </summary>
    Private Sub frmWizard_Closed(ByVal sender As Object, ByVal e As System.EventArgs)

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

    Private Sub frmWizard_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)

        ' Backspace inside the keyword box must edit text, so it only navigates back when another
        ' control has focus.
        If Not Me.ActiveControl.Name = "cmbKeywords" Then

            ' check for backspace-press and if back-button is enabled
            If e.KeyCode = Keys.Back AndAlso Me.btnBack.Enabled Then Me.btnBack_Click(sender, Nothing) : e.Handled = True

        End If

        ' check for ctrl+i (copy image info)
        If e.Control And e.KeyCode = 73 Then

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
    ''' </summary>
    Private Sub frmWizard_Resize(ByVal sender As Object, ByVal e As System.EventArgs)

        ' check if form should be minimized to tray
        If Me.MinimizeToTray AndAlso Me.WindowState = FormWindowState.Minimized Then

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

    Private Sub chkDontShowWelcome_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        Me.ShowWelcomeScreen = Not Me.chkDontShowWelcome.Checked

    End Sub

#End Region

#Region " Criteria Tab "

    Private Sub picTogglePreview_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        Me.ShowPreview = Not Me.ShowPreview

    End Sub

#End Region

#Region " Header-Panel (paint) "

    Private Sub pnlHeader_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs)

        With e.Graphics
            ' A dark line with a light line just below it draws an etched separator along the
            ' bottom edge.
            .DrawLine(New Pen(SystemColors.ControlDark), 0, Me.pnlHeader.Height - 2, Me.pnlHeader.Width, Me.pnlHeader.Height - 2)
            .DrawLine(New Pen(SystemColors.ControlLightLight), 0, Me.pnlHeader.Height - 1, Me.pnlHeader.Width, Me.pnlHeader.Height - 1)
        End With

    End Sub

#End Region

#Region " Button-Panel (paint) "

    Private Sub pnlButtons_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs)

        With e.Graphics
            ' Same etched separator, drawn along the top edge.
            .DrawLine(New Pen(SystemColors.ControlDark), 0, 0, Me.pnlButtons.Width, 0)
            .DrawLine(New Pen(SystemColors.ControlLightLight), 0, 1, Me.pnlButtons.Width, 1)
        End With

    End Sub

#End Region

#Region " Main-Toolbar "

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        ' stop all threads
        Me.StopAllThreads()

        Me.Close()  ' close this form

    End Sub

    Private Sub btnNext_Click(ByVal sender As Object, ByVal e As System.EventArgs)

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

    Private Sub btnBack_Click(ByVal sender As Object, ByVal e As System.EventArgs)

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

    Private Sub btnRestart_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        ' stop all threads
        Me.StopAllThreads()

        ' set wizard page
        Me.ShowStep(IIf(Me.ShowWelcomeScreen, 0, 1))

    End Sub

#End Region

#Region " Browse-Button "

    Private Sub btnBrowse_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        With Me.objFolderBrowser
            .Description = "Please select the folder conatining the keywords."
            .RootFolder = Environment.SpecialFolder.Desktop
            .ShowNewFolderButton = False
            If .ShowDialog(Me) = DialogResult.OK Then Me.cmbKeywords.Text = Me.GetQueryFromFolderName(.SelectedPath)
        End With

    End Sub

#End Region

#Region " Image-Save "

    Private Sub btnSaveImage_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim objBitmap As Bitmap
        ' Column 1 holds the image format. It is lowercased to match the cases below.
        Dim strExtension As String = Me.lvwImages.SelectedItems(0).SubItems(1).Text.ToLower

        ' show save-dialog
        With Me.objSaveFileDialog
            .AddExtension = True
            .CheckFileExists = False
            .CheckPathExists = True
            .DefaultExt = "." + strExtension
            .FileName = Me.GetDefaultName("image") + ".jpg"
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
            End If
        End With

    End Sub

#End Region

#Region " XML-Save "

    Private Sub btnSaveXML_Click(ByVal sender As Object, ByVal e As System.EventArgs)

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

    Private Sub btnSaveTracks_Click(ByVal sender As Object, ByVal e As System.EventArgs)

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

    Private Sub btnOptions_Click(ByVal sender As Object, ByVal e As System.EventArgs)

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

    Private Sub cmbKeywords_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)

        ' Control characters such as backspace keep their default behaviour.
        If Char.IsControl(e.KeyChar) Then Return

        Dim index As Integer
        Dim s As String

        With CType(Me.cmbKeywords, ComboBox)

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

    Private Sub cmbKeywords_DragEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs)

        ' Only file drops are accepted. Other data leaves the effect at None.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        End If

    End Sub

    Private Sub cmbKeywords_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)

        ' Only the first dropped path is used.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then Me.cmbKeywords.Text = Me.GetQueryFromFolderName(e.Data.GetData(DataFormats.FileDrop)(0))

    End Sub

#End Region

#Region " Reviews (buy it) "

    Private Sub objBuyIt_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)

        ' handle link-click
        Me.mnuBuyItOpen_Click(sender, Nothing)

    End Sub

    Private Sub mnBuyItCopyShortcut_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        Clipboard.SetDataObject(Me.objBuyIt.Links(0).LinkData)

    End Sub

    Private Sub mnuBuyItOpen_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        ' wrap in try/catch
        Try

            ' Any error from opening the link is ignored.
            Process.Start(Me.objBuyIt.Links(0).LinkData)

        Catch ex As Exception

        End Try

    End Sub

#End Region

#Region " Results-List "

    Private Sub lvwResults_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)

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

    Private Sub lvwResults_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)

        ' A double-click acts like Next, and only while Next is enabled.
        If Me.btnNext.Enabled Then Me.btnNext_Click(sender, Nothing)

    End Sub

#End Region

#Region " Details-Review (content change) "

    Private Sub lvwReviews_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        If Me.lvwReviews.SelectedItems.Count > 0 Then

            ' tag contains text
            Me.txtReview.Text = Me.lvwReviews.SelectedItems(0).Tag

        End If

    End Sub

#End Region

#Region " Details-Images (content change and drag) "

    Private Sub lvwImages_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        Me.btnSaveImage.Enabled = lvwImages.SelectedItems.Count > 0

    End Sub

    Private Sub picCoverOverview_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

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
        objDataObject.SetData(DataFormats.StringFormat, objDropFilesArray(0).ToString())

        ' DoDragDrop blocks until the drop finishes, so the temp file is deleted only after the
        ' target has had its chance to copy it.
        Me.picCoverOverview.DoDragDrop(objDataObject, DragDropEffects.Copy)

        ' delete temp-file
        Kill(strFileName)

        ' dispose variables
        objBitmap = Nothing

        strFileName = Nothing
        objDropFilesArray = Nothing
        objDataObject = Nothing

    End Sub

    Private Sub picCoverLarge_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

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
        objDataObject.SetData(DataFormats.StringFormat, objDropFilesArray(0).ToString())

        ' DoDragDrop blocks until the drop finishes, so the temp file is deleted only after the
        ' target has had its chance to copy it.
        Me.picCoverLarge.DoDragDrop(objDataObject, DragDropEffects.Copy)

        ' delete temp-file
        Kill(strFileName)

        ' dispose variables
        objBitmap = Nothing

        strFileName = Nothing
        objDropFilesArray = Nothing
        objDataObject = Nothing

    End Sub

#End Region

#Region " About-Panel "

    Private Sub lblAboutCopyright_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)

        ' wrap in try/catch
        Try

            Process.Start(e.Link.LinkData)

        Catch ex As Exception

        End Try

    End Sub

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
    ''' Despite its name, this handles DoubleClick. WindowState is set after Show to restore the
    ''' form from minimized.
    ''' </summary>
    Public Sub m_objNotifyIcon_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_objNotifyIcon.DoubleClick

        ' remove icon from tray
        Me.m_objNotifyIcon.Visible = False

        ' show form
        Me.Show()

        ' insert to foreground
        Me.WindowState = FormWindowState.Normal

    End Sub

#End Region


End Class
End Namespace
