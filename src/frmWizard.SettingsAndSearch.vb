' Runs a four-step search wizard form: it loads and saves its settings in an INI-style file named
' after the executable, shows one step's tab control at a time, and fills a results list from a
' paged XML product search. LoadSettings restores window geometry, the keyword history, the combo
' selections and several option properties, and SaveSettings writes most of them back under the
' same section and key names, so the two must change together. PopulateListview reads the catalog,
' provider, keyword and result-count combos and builds the columns and request parameters from
' their exact display texts. It then requests pages one at a time, keeps each page's XML in
' m_objResultsXML, and adds one row per available item, with the item's XML node in the row's Tag.
Option Strict Off
Option Explicit On
Namespace acs
Partial Public Class frmWizard
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Holds only the most recently loaded results page, because each request replaces it with a
	''' new document. Rows from earlier pages still reach their own documents through the nodes
	''' stored in their Tag.
	''' </summary>
	Dim m_objResultsXML As Xml.XmlDocument
	
#Region " Windows Form Designer generated code "
	
	Public Sub New()
		MyBase.New()
		
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		
	End Sub
	
	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		' Managed child components are released only on an explicit dispose, not when called from
		' finalization, and the base form is disposed in both cases.
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	
	Friend WithEvents tabWelcome As System.Windows.Forms.TabControl
	Friend WithEvents tabCriteria As System.Windows.Forms.TabControl
	Friend WithEvents cmbCatalog As System.Windows.Forms.ComboBox
	Friend WithEvents cmbProvider As System.Windows.Forms.ComboBox
	Friend WithEvents cmbKeywords As System.Windows.Forms.ComboBox
	Friend WithEvents btnRestart As System.Windows.Forms.Button
	Friend WithEvents btnBack As System.Windows.Forms.Button
	Friend WithEvents btnNext As System.Windows.Forms.Button
	Friend WithEvents btnClose As System.Windows.Forms.Button
	Friend WithEvents tabResults As System.Windows.Forms.TabControl
	Friend WithEvents chkDontShowWelcome As System.Windows.Forms.CheckBox
	Friend WithEvents tabDetails As System.Windows.Forms.TabControl
	Friend WithEvents picPreview As System.Windows.Forms.PictureBox
	Friend WithEvents lvwResults As System.Windows.Forms.ListView
	Friend WithEvents pgsSearchProgress As System.Windows.Forms.ProgressBar
	Friend WithEvents cmbTime As System.Windows.Forms.ComboBox
	Friend WithEvents cmbResults As System.Windows.Forms.ComboBox
	Friend WithEvents chkDontShowUndeliverable As System.Windows.Forms.CheckBox
	Friend WithEvents pnlHeader As System.Windows.Forms.Panel
	Friend WithEvents lblTitle2 As System.Windows.Forms.Label
	Friend WithEvents lblTitle1 As System.Windows.Forms.Label
	Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
	Friend WithEvents pnlButtons As System.Windows.Forms.Panel
	Friend WithEvents btnOptions As System.Windows.Forms.Button
	Friend WithEvents pageAbout As System.Windows.Forms.TabPage
	Friend WithEvents lblAboutCopyright As System.Windows.Forms.LinkLabel
	Friend WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents txtAboutThanks As System.Windows.Forms.TextBox
	Friend WithEvents lblAboutThanks As System.Windows.Forms.Label
	Friend WithEvents lblAboutVersion As System.Windows.Forms.Label
	Friend WithEvents lblAboutTitle As System.Windows.Forms.Label
	Friend WithEvents picAboutIcon As System.Windows.Forms.PictureBox
	Friend WithEvents pageLicense As System.Windows.Forms.TabPage
	Friend WithEvents txtLicence As System.Windows.Forms.TextBox
	Friend WithEvents pageCriteria As System.Windows.Forms.TabPage
	Friend WithEvents lblTime As System.Windows.Forms.Label
	Friend WithEvents lblResults As System.Windows.Forms.Label
	Friend WithEvents btnBrowse As System.Windows.Forms.Button
	Friend WithEvents lblKeywords As System.Windows.Forms.Label
	Friend WithEvents lblCatalog As System.Windows.Forms.Label
	Friend WithEvents lblProvider As System.Windows.Forms.Label
	Friend WithEvents pageResults As System.Windows.Forms.TabPage
	Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
	Friend WithEvents picToggleLeft As System.Windows.Forms.PictureBox
	Friend WithEvents picToggleRight As System.Windows.Forms.PictureBox
	Friend WithEvents lvwPreviewContainer As System.Windows.Forms.ListView
	Friend WithEvents picTogglePreview As System.Windows.Forms.PictureBox
	Friend WithEvents objFolderBrowser As System.Windows.Forms.FolderBrowserDialog
	Friend WithEvents pageOverview As System.Windows.Forms.TabPage
	Friend WithEvents lblPrice As System.Windows.Forms.Label
	Friend WithEvents lblPriceDesc As System.Windows.Forms.Label
	Friend WithEvents lblBuyItDesc As System.Windows.Forms.Label
	Friend WithEvents objBuyIt As System.Windows.Forms.LinkLabel
	Friend WithEvents ctxBuyIt As System.Windows.Forms.ContextMenu
	Friend WithEvents mnuBuyItOpen As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
	Friend WithEvents mnuBuyItCopyShortcut As System.Windows.Forms.MenuItem
	Friend WithEvents lblRating As System.Windows.Forms.Label
	Friend WithEvents picRating As System.Windows.Forms.PictureBox
	Friend WithEvents lblRatingDesc As System.Windows.Forms.Label
	Friend WithEvents lblMedia As System.Windows.Forms.Label
	Friend WithEvents lblReleaseDate As System.Windows.Forms.Label
	Friend WithEvents lblMediaDesc As System.Windows.Forms.Label
	Friend WithEvents lblReleaseDateDesc As System.Windows.Forms.Label
	Friend WithEvents lblManufacturerDesc As System.Windows.Forms.Label
	Friend WithEvents lblManufacturer As System.Windows.Forms.Label
	Friend WithEvents lblTitle As System.Windows.Forms.Label
	Friend WithEvents lblArtist As System.Windows.Forms.Label
	Friend WithEvents picCoverOverview As System.Windows.Forms.PictureBox
	Friend WithEvents pageTracks As System.Windows.Forms.TabPage
	Friend WithEvents btnSaveTracks As System.Windows.Forms.Button
	Friend WithEvents lvwTracks As System.Windows.Forms.ListView
	Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
	Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
	Friend WithEvents pageReviews As System.Windows.Forms.TabPage
	Friend WithEvents lvwReviews As System.Windows.Forms.ListView
	Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
	Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
	Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
	Friend WithEvents objImageListReviewStars As System.Windows.Forms.ImageList
	Friend WithEvents txtReview As System.Windows.Forms.TextBox
	Friend WithEvents pageImages As System.Windows.Forms.TabPage
	Friend WithEvents lvwImages As System.Windows.Forms.ListView
	Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
	Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
	Friend WithEvents btnSaveImage As System.Windows.Forms.Button
	Friend WithEvents picCoverSmall As System.Windows.Forms.PictureBox
	Friend WithEvents picCoverMedium As System.Windows.Forms.PictureBox
	Friend WithEvents picCoverLarge As System.Windows.Forms.PictureBox
	Friend WithEvents pageExport As System.Windows.Forms.TabPage
	Friend WithEvents btnSaveXML As System.Windows.Forms.Button
	Friend WithEvents txtExport As System.Windows.Forms.TextBox
	Friend WithEvents objSaveFileDialog As System.Windows.Forms.SaveFileDialog
#End Region
	
	''' <summary>
	''' Every read passes a default, so a missing file or key falls back to the values written here.
	''' Flags count as true only when the stored number is exactly 1; any other number reads as
	''' false.
	''' </summary>
	Private Sub LoadSettings()
		Dim strConfigFile As String
        ' The settings file sits beside the program, so "x.exe" gives "x.exe.settings".
        strConfigFile = Application.ExecutablePath & ".settings"
		Dim objSettings As New IniFile(strConfigFile)
		
		' The RememberWindow key is only read here and in SaveSettings and is never written. Its
		' default of 1 means window geometry is restored unless the file sets another value.
		If objSettings.GetInteger("Settings", "RememberWindow", 1) = 1 Then
            ' When a geometry key is missing, the form's current position or size is the default,
            ' so the window keeps its layout.
            Left = objSettings.GetInteger("Settings", "WindowX", DesktopLocation.X)
            Top = objSettings.GetInteger("Settings", "WindowY", DesktopLocation.Y)
            Width = objSettings.GetInteger("Settings", "WindowW", Size.Width)
            Height = objSettings.GetInteger("Settings", "WindowH", Size.Height)
        End If

        Dim intItem As Integer
		Dim strItem As String
        ' History entries use keys with two-digit numbers: item 0 is "keyword00" and item 7 is
        ' "keyword07". Loading stops at the first missing or empty key, so a gap hides every later
        ' entry.
        intItem = 0
        Do
            strItem = objSettings.GetString("MRU", "keyword" & Format(intItem, "00"), "")
            If strItem = "" Then
                Exit Do
            End If
            cmbKeywords.Items.Add(strItem)
            intItem = intItem + 1
        Loop
		
		Dim intShowWelcome As Integer
		intShowWelcome = objSettings.GetInteger("Settings", "ShowWelcome", 1)
        ' The checkbox shows the opposite of the flag. A stored 1 shows the welcome screen and
        ' leaves "don't show" unchecked.
        Me.ShowWelcomeScreen = (intShowWelcome = 1)
		chkDontShowWelcome.Checked = Not Me.ShowWelcomeScreen
		
		' Each combo gets back its stored index, which must lie within the combo's item range.
		' Index 0, the first entry, is used when nothing has been saved.
		cmbProvider.SelectedIndex = objSettings.GetInteger("Settings", "LastUsedProvider", 0)
		cmbCatalog.SelectedIndex = objSettings.GetInteger("Settings", "LastUsedCatalog", 0)
		cmbResults.SelectedIndex = objSettings.GetInteger("Settings", "LastUsedResultCount", 0)
		cmbTime.SelectedIndex = objSettings.GetInteger("Settings", "LastUsedSearchTime", 0)
		
		Dim intShowPreview As Integer
		intShowPreview = objSettings.GetInteger("Settings", "ShowPreview", 1)
        Me.ShowPreview = (intShowPreview = 1)
		
		Dim intAsk As Integer
		intAsk = objSettings.GetInteger("Settings", "AskBeforeClosing", 1)
        Me.AskBeforeClosing = (intAsk = 1)

        Dim intShowUndeliverable As Integer
        intShowUndeliverable = objSettings.GetInteger("Settings", "ShowUndeliverable", 1)
        ' The file stores whether undeliverable items are shown, while the checkbox asks whether
        ' to hide them, so a stored 1 leaves it unchecked. SaveSettings reverses this mapping.
        chkDontShowUndeliverable.Checked = Not (intShowUndeliverable = 1)

        Me.IncludeParentFolder = (objSettings.GetInteger("Settings", "IncludeParentFolder", 0) = 1)
        Me.MinimizeToTray = (objSettings.GetInteger("Settings", "MinimizeToTray", 0) = 1)

        ' The value is in milliseconds and becomes each web request's Timeout, so the default of
        ' 120000 allows two minutes per page.
        Me.RequestTimeout = objSettings.GetInteger("Settings", "RequestTimeout", 120000)

        Me.ExportSchemeImages = objSettings.GetString("Settings", "ImageExportScheme", "<A> - <B>")
        Me.ExportSchemeTracks = objSettings.GetString("Settings", "TracksExportScheme", "<A> - <B>")
        Me.ExportSchemeXML = objSettings.GetString("Settings", "XMLExportScheme", "<A> - <B>")
    End Sub
    ''' <summary>
    ''' It writes to the same file and keys that LoadSettings reads, storing flags as 1 or 0 so they
    ''' read back with the same meaning.
    ''' </summary>
    Private Sub SaveSettings()
		Dim strConfigFile As String
        strConfigFile = Application.ExecutablePath & ".settings"
		Dim objSettings As New IniFile(strConfigFile)
		
		Dim intItem As Integer
        ' Entries are written in the combo's current order from "keyword00" upward, and that order
        ' is the one LoadSettings restores.
        For intItem = 0 To cmbKeywords.Items.Count - 1
			objSettings.WriteString("MRU", "keyword" & Format(intItem, "00"), CStr(cmbKeywords.Items.Item(intItem)))
		Next intItem
		
        objSettings.WriteInteger("Settings", "ShowWelcome", CInt(IIf(Me.ShowWelcomeScreen, 1, 0)))
		
		objSettings.WriteInteger("Settings", "LastUsedProvider", cmbProvider.SelectedIndex)
		objSettings.WriteInteger("Settings", "LastUsedCatalog", cmbCatalog.SelectedIndex)
		objSettings.WriteInteger("Settings", "LastUsedResultCount", cmbResults.SelectedIndex)
		objSettings.WriteInteger("Settings", "LastUsedSearchTime", cmbTime.SelectedIndex)
		
		' A checked "don't show undeliverable" box is stored as 0, the reverse of the load
		' mapping.
		objSettings.WriteInteger("Settings", "ShowUndeliverable", CInt(IIf(chkDontShowUndeliverable.Checked, 0, 1)))
		objSettings.WriteInteger("Settings", "ShowPreview", CInt(IIf(Me.ShowPreview, 1, 0)))
		
		' Geometry is saved under the same condition that controls restoring it, checked against
		' the file's current value.
		If objSettings.GetInteger("Settings", "RememberWindow", 1) = 1 Then
            objSettings.WriteInteger("Settings", "WindowX", Location.X)
            objSettings.WriteInteger("Settings", "WindowY", Location.Y)
            objSettings.WriteInteger("Settings", "WindowW", Size.Width)
            objSettings.WriteInteger("Settings", "WindowH", Size.Height)
        End If

        objSettings.WriteInteger("Settings", "RequestTimeout", Me.RequestTimeout)

        objSettings.WriteString("Settings", "ImageExportScheme", Me.ExportSchemeImages)
        objSettings.WriteString("Settings", "TracksExportScheme", Me.ExportSchemeTracks)
        objSettings.WriteString("Settings", "XMLExportScheme", Me.ExportSchemeXML)
    End Sub
	''' <summary>
	''' Steps are numbered 0 to 3, and each step has its own tab control, so exactly one of the four
	''' is visible for any of those numbers. Back and Restart are off on the first step. Next is off
	''' on the last step, and it reads "Finish" on steps 2 and 3.
	''' </summary>
	Private Sub ShowStep(ByVal intStep As Integer)
        tabWelcome.Visible = (intStep = 0)
        tabCriteria.Visible = (intStep = 1)
        tabResults.Visible = (intStep = 2)
        tabDetails.Visible = (intStep = 3)
        btnRestart.Enabled = (intStep > 0)
        btnBack.Enabled = (intStep > 0)
        btnNext.Enabled = (intStep < 3)
		btnClose.Enabled = True
        btnNext.Text = CStr(IIf(intStep < 2, "Next >", "Finish"))
		
        ' Entering a step always returns its tab control to the first page. The results step also
        ' clears the preview picture, so no image from an earlier selection stays on screen.
        Select Case intStep
            Case 0
                tabWelcome.SelectedTab = tabWelcome.TabPages(0)
            Case 1
                tabCriteria.SelectedTab = tabCriteria.TabPages(0)
            Case 2
                tabResults.SelectedTab = tabResults.TabPages(0)
                picPreview.Image = Nothing
            Case 3
                tabDetails.SelectedTab = tabDetails.TabPages(0)
        End Select
		
	End Sub
	
    ''' <summary>
    ''' The results list is rebuilt from nothing on each call. Pages are fetched one after another
    ''' until the chosen page count, the service's reported page total, or an error stops the loop.
    ''' </summary>
    Private Sub PopulateListview()
        ' The current cursor is saved so it can be restored both at the normal end and on the
        ' error path.
        Dim objCursor As System.Windows.Forms.Cursor = Cursor
        Cursor = Cursors.WaitCursor

        ' Columns are cleared along with items, so each search gets a layout for its catalog.
        ' Catalog text that matches no case leaves the list with no columns.
        With lvwResults
            .Items.Clear()
            .Columns.Clear()
        End With

        With lvwResults.Columns
            Select Case cmbCatalog.Text
                Case "Pop Music", "Classical Music"
                    .Add("Artist", 150, HorizontalAlignment.Left)
                    .Add("Album", 150, HorizontalAlignment.Left)
                    .Add("Label", 150, HorizontalAlignment.Left)
                    .Add("Release Date", 150, HorizontalAlignment.Left)
                    .Add("Media", 150, HorizontalAlignment.Left)
                    .Add("Tracks", 150, HorizontalAlignment.Left)
                    .Add("Availability", 150, HorizontalAlignment.Left)
                Case "Book"
                    .Add("Author", 150, HorizontalAlignment.Left)
                    .Add("Title", 150, HorizontalAlignment.Left)
                    .Add("Label", 150, HorizontalAlignment.Left)
                    .Add("Release Date", 150, HorizontalAlignment.Left)
                    .Add("Availability", 150, HorizontalAlignment.Left)
                Case "DVD", "Video"
                    .Add("Title", 150, HorizontalAlignment.Left)
                    .Add("Label", 150, HorizontalAlignment.Left)
                    .Add("Release Date", 150, HorizontalAlignment.Left)
                    .Add("Media", 150, HorizontalAlignment.Left)
                    .Add("Availability", 150, HorizontalAlignment.Left)
            End Select
        End With

        Dim strProviderKey As String
        Dim strLocale As String
        Dim strMode As String
        Dim strAssociate As String
        Dim strServer As String
        ' The provider's display text sets the server, locale and associate tag. The mode is then
        ' chosen from the catalog text with names that differ by provider, so both combos must
        ' hold exactly these strings.
        Select Case cmbProvider.Text
            Case "Amazon Germany"
                strLocale = "de"
                strProviderKey = "YOUR_DEVELOPER_TOKEN"
                strAssociate = "YOUR_ASSOCIATE_TAG_DE"
                strServer = "xml-eu.amazon.com"
                Select Case cmbCatalog.Text
                    Case "Pop Music"
                        strMode = "pop-music-de"
                    Case "Classical Music"
                        strMode = "classical-de"
                    Case "DVD"
                        strMode = "dvd-de"
                    Case "Video"
                        strMode = "vhs-de"
                    Case "Book"
                        strMode = "books-de"
                End Select
            Case "Amazon UK"
                strLocale = "uk"
                strProviderKey = "YOUR_DEVELOPER_TOKEN"
                strAssociate = "YOUR_ASSOCIATE_TAG_UK"
                strServer = "xml-eu.amazon.com"
                Select Case cmbCatalog.Text
                    Case "Pop Music"
                        strMode = "music"
                    Case "Classical Music"
                        strMode = "classical"
                    Case "DVD"
                        strMode = "dvd-uk"
                    Case "Video"
                        strMode = "vhs-uk"
                    Case "Book"
                        strMode = "books-uk"
                End Select
            Case "Amazon US"
                strLocale = ""
                strProviderKey = "YOUR_DEVELOPER_TOKEN"
                strAssociate = "YOUR_ASSOCIATE_TAG_US"
                strServer = "xml.amazon.com"
                Select Case cmbCatalog.Text
                    Case "Pop Music"
                        strMode = "music"
                    Case "Classical Music"
                        strMode = "classical"
                    Case "DVD"
                        strMode = "dvd"
                    Case "Video"
                        strMode = "vhs"
                    Case "Book"
                        strMode = "books"
                End Select
            Case "Amazon Japan"
                strLocale = "jp"
                strProviderKey = "YOUR_DEVELOPER_TOKEN"
                strAssociate = ""
                strServer = "xml.amazon.com"
                Select Case cmbCatalog.Text
                    Case "Pop Music"
                        strMode = "music-jp"
                    Case "Classical Music"
                        strMode = "classical-jp"
                    Case "DVD"
                        strMode = "dvd-jp"
                    Case "Video"
                        strMode = "vhs-jp"
                    Case "Book"
                        strMode = "books-jp"
                End Select
        End Select
		
        Dim strKeywords As String
        strKeywords = cmbKeywords.Text
		
        Dim intTotal As Integer
        ' Each page holds ten items, so the choice becomes a page count. "10 - ..." gives 1 page,
        ' "50" gives 50/10 = 5 pages, and "All" gives 999 pages, which the service's TotalPages
        ' value cuts short. Text that matches no case leaves 0, and then no request is made.
        Select Case cmbResults.Text
            Case "10 - Recommended for most searches"
                intTotal = 1
            Case "20", "30", "40", "50", "60", "70", "80", "90"
                intTotal = CInt(CInt(cmbResults.Text) / 10)
            Case "All - Not recommended"
                intTotal = 999
        End Select
		
		' The bar counts pages, so its maximum equals the number of pages requested.
		With pgsSearchProgress
			.Minimum = 0
			.Maximum = intTotal
			.Value = 0
			.Visible = True
			.Refresh()
		End With
		
		' The pause between consecutive page requests, in milliseconds.
		Const intPageDelay As Integer = 500
		
        Dim intPage As Integer
		Dim strRequest As String
		Dim objRequest As System.Net.WebRequest
        Dim objResponse As System.Net.WebResponse
        Dim objRead As System.IO.StreamReader
        Dim strResults As String
		
		Dim objNodes As Xml.XmlNodeList
		Dim objNode As Xml.XmlNode
		Dim strArtist As String
		Dim strAlbum As String
		Dim strLabel As String
		Dim strMedia As String
		Dim strNumMedia As String
		Dim strTracks As String
		Dim strReleaseDate As String
		Dim strAvailability As String
		Dim strResultCatalog As String
		
		Dim objErrorNode As Xml.XmlNode
		Dim intItems As Integer
		Dim intPages As Integer
		
        For intPage = 1 To intTotal
            ' Only the keywords are escaped, so "a b" is sent as "a%20b". An empty locale, as set
            ' for one provider, still sends "&locale=" with no value.
            strRequest = "http://" & strServer & "/onca/xml3?t=" & strAssociate & "&dev-t=" & _
                strProviderKey & "&KeywordSearch=" & Uri.EscapeDataString(strKeywords) & "&mode=" & _
                strMode & "&type=heavy&page=" & intPage & "&locale=" & strLocale & "&f=xml"
            Try
                objRequest = System.Net.WebRequest.Create(strRequest)
                With objRequest
                    .Method = "GET"
                    .Timeout = Me.RequestTimeout
                End With
                objResponse = objRequest.GetResponse()
                objRead = New System.IO.StreamReader(objResponse.GetResponseStream())
                strResults = objRead.ReadToEnd()
                objRead.Close()
                objResponse.Close()
				
				' A fresh document is made for each page, and a reply that is not well-formed XML
				' throws here and goes to the error path.
				m_objResultsXML = New Xml.XmlDocument
				m_objResultsXML.LoadXml(strResults)
				If m_objResultsXML Is Nothing Then
					'Do nothing
				End If
				
			Catch objException As Exception
                ' On any request or parse failure the search stops. The progress bar is hidden,
                ' the cursor is restored and the message is shown, while rows from pages already
                ' loaded stay in the list.
                pgsSearchProgress.Visible = False
                Cursor = objCursor
                MessageBox.Show(Me, objException.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            Finally
                ' A failed read still releases the connection for the next request.
                If Not objRead Is Nothing Then objRead.Close()
                If Not objResponse Is Nothing Then objResponse.Close()
            End Try
			
            ' An error reply has no more pages: its page count is this page, so the TotalPages
            ' check at the end of this page ends the search.
            objNodes = m_objResultsXML.SelectNodes("ProductInfo/Details")
            If Not objNodes Is Nothing Then
                'Fix amount of results if error
                objErrorNode = m_objResultsXML.SelectSingleNode("ProductInfo/ErrorMsg")
				
                If Not objErrorNode Is Nothing Then
                    intItems = 0
                    intPages = intPage
                Else
                    ' Without an error element, the reply's TotalResults and TotalPages values are
                    ' converted to integers, and TotalPages drives the early exit after this page.
                    intItems = CInt(GetDetailText(m_objResultsXML, "ProductInfo/TotalResults"))
                    intPages = CInt(GetDetailText(m_objResultsXML, "ProductInfo/TotalPages"))
                End If
				
                For Each objNode In objNodes
					' The item's own catalog, compared in lower case, decides whether the first
					' column comes from authors or artists. The column layout, however, follows
					' the catalog combo.
					strResultCatalog = GetDetailText(objNode, "Catalog").ToLower
					
					Select Case strResultCatalog
						Case "book"
							strArtist = GetDetailText(objNode, "Authors/Author")
						Case Else
							strArtist = GetDetailText(objNode, "Artists/Artist")
					End Select
					
					strAlbum = GetDetailText(objNode, "ProductName")
					strLabel = GetDetailText(objNode, "Manufacturer")
					strReleaseDate = GetDetailText(objNode, "ReleaseDate")
					strMedia = GetDetailText(objNode, "Media")
					strNumMedia = GetDetailText(objNode, "NumMedia")
					strTracks = GetNodeCount(objNode, "Tracks/Track")
					
					strAvailability = GetDetailText(objNode, "Availability")
					
					' Items that fail the availability test are skipped, so a page can add fewer
					' than ten rows.
					If IsAvailable(strAvailability) Then
						' Each branch must add sub-items in the same order as the columns created
						' above for that catalog.
						Select Case cmbCatalog.Text
							Case "Pop Music", "Classical Music"
								Dim objItem As ListViewItem
								With lvwResults
									objItem = .Items.Add(strArtist)
									objItem.SubItems.Add(strAlbum)
									objItem.SubItems.Add(strLabel)
									objItem.SubItems.Add(IIf(IsDate(strReleaseDate), Format(strReleaseDate, "Short Date"), ""))
									' The media count is compared as text, so a count of "2" gives
									' "CD (2 CD)" and "1" gives just "CD".
									objItem.SubItems.Add(strMedia & IIf(strNumMedia > "1", " (" & strNumMedia & " " & strMedia & ")", ""))
									objItem.SubItems.Add(strTracks)
									objItem.SubItems.Add(strAvailability)
									' The row keeps its own XML node, so details can be read from
									' it after later pages have replaced m_objResultsXML.
									objItem.Tag = objNode 'Add a pointer to the node
								End With
								
								objItem = Nothing
							Case "Book"
								Dim objItem As ListViewItem
								With lvwResults
									objItem = .Items.Add(strArtist)
									objItem.SubItems.Add(strAlbum)
									objItem.SubItems.Add(strLabel)
									objItem.SubItems.Add(IIf(IsDate(strReleaseDate), Format(strReleaseDate, "Short Date"), ""))
									objItem.SubItems.Add(strAvailability)
									objItem.Tag = objNode 'Add a pointer to the node
								End With
								
								objItem = Nothing
							Case "DVD", "Video"
								Dim objItem As ListViewItem
								With lvwResults
									objItem = .Items.Add(strAlbum)
									objItem.SubItems.Add(strLabel)
									objItem.SubItems.Add(IIf(IsDate(strReleaseDate), Format(strReleaseDate, "Short Date"), ""))
									objItem.SubItems.Add(strMedia & IIf(strNumMedia > "1", " (" & strNumMedia & " " & strMedia & ")", ""))
									objItem.SubItems.Add(strAvailability)
									objItem.Tag = objNode 'Add a pointer to the node
								End With
								
								objItem = Nothing
						End Select
					End If
				Next objNode
				
                ' The loop stops once the reported page total is reached. With "All", a TotalPages
                ' of 3 ends the search after page 3 instead of running to 999.
                If intPages = intPage Then
                    Exit For
                End If
			End If
			
            ' No pause follows the last requested page. Five pages give four pauses, 2000 ms in
            ' all.
            If intPage <> intTotal Then
                System.Threading.Thread.Sleep(intPageDelay)
            End If
			
            ' The bar advances after each page is fully processed. A page that ends the loop early
            ' is not counted, but the bar is hidden right after anyway.
            pgsSearchProgress.Value = pgsSearchProgress.Value + 1
        Next intPage
        pgsSearchProgress.Visible = False
		
		Cursor = objCursor
		
	End Sub
End Class
End Namespace
