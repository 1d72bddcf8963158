Imports System.IO
Imports System.Xml

Public Class DetailsTests

    ''' <summary>
    ''' Runs a search through the shared helper, selects the result at the given row and presses
    ''' Next. The assert makes each caller fail here if the details step did not open. A row past
    ''' the end of the list throws before that.
    ''' </summary>
    Private Function OpenDetails(ByVal keywords As String, ByVal catalog As Integer, ByVal row As Integer) As frmWizard
        Dim wizard As frmWizard = Search(keywords, catalog)
        wizard.lvwResults.Items(row).Selected = True
        wizard.btnNext.PerformClick()
        Assert.True(wizard.tabDetails.Visible)
        Return wizard
    End Function

    ' A list selects, and a button clicks, only on the page in front, as for a user.
    Private Sub ShowPage(ByVal wizard As frmWizard, ByVal page As TabPage)
        wizard.tabDetails.SelectedTab = page
        ' Pumps messages so the tab switch takes effect before the caller selects or clicks on the
        ' page.
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Saves through the export's own button and the save dialog's Save button, into a new folder.
    ''' </summary>
    Private Function Export(ByVal wizard As frmWizard, ByVal page As TabPage, ByVal button As Button) As String
        ' Each call gets its own GUID-named folder, so the Single() below finds only the file this
        ' export wrote. No file, or a second one, makes Single throw and fails the test.
        Dim folder As String = Path.Combine(Path.GetTempPath(), "acs-export-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        ' Save is pressed without choosing a folder, so the test relies on the file landing in the
        ' working directory, which is made the new folder here.
        Directory.SetCurrentDirectory(folder)
        ShowPage(wizard, page)
        ' The answer is armed before the click. The export button opens the save dialog modally
        ' and PerformClick returns only after it closes, so the timer in AnswerDialog must fire
        ' inside that modal loop.
        AnswerDialog("DialogForm", Sub(dialog) dialog.Controls.OfType(Of Button).First(Function(b) b.Text = "Save").PerformClick())
        button.PerformClick()
        Return Directory.GetFiles(folder).Single()
    End Function

    <Fact>
    Public Sub ShowsTheDetailsOfMusicABookAndADvd()
        ' Catalog 0 with row 3 opens the fourth hit for "live". The block then checks each field,
        ' list and picture of the details step for that one item.
        Dim wizard As frmWizard = OpenDetails("live", 0, 3)
        Assert.Equal("Live in Red Rocks", wizard.lblTitle.Text)
        Assert.Equal("Velvet Harbor", wizard.lblArtist.Text)
        Assert.Equal("Lantern Records", wizard.lblManufacturer.Text)
        Assert.Equal("Audio CD", wizard.lblMedia.Text)
        Assert.StartsWith("$", wizard.lblPrice.Text)
        Assert.Equal("Amazon Germany", wizard.objBuyIt.Text)
        ' The link's text names the shop, while its LinkData holds the product page's URL, which
        ' the copy and BB-code tests reuse.
        Assert.Equal("http://www.amazon.com/exec/obidos/ASIN/B000004111", wizard.objBuyIt.Links(0).LinkData)
        Assert.Equal(7, wizard.lvwTracks.Items.Count)
        Assert.Equal("1", wizard.lvwTracks.Items(0).Text)
        Assert.Equal(3, wizard.lvwReviews.Items.Count)
        Assert.NotNull(wizard.picRating.Image)
        ' The rating picture and the "(3 reviews)" count agree with the three rows in the reviews
        ' list.
        Assert.Contains("(3 reviews)", wizard.lblRating.Text)
        ShowPage(wizard, wizard.pageReviews)
        ' The reviews page is brought to the front first, since selection only acts on the visible
        ' page. Selecting a row then fills txtReview with the text kept in that row's Tag.
        wizard.lvwReviews.Items(0).Selected = True
        Assert.Equal(wizard.lvwReviews.Items(0).Tag, wizard.txtReview.Text)
        ' Image rows run large, medium, small, with each row's Tag naming its size and the second
        ' column holding the file type.
        Assert.Equal(New String() {"Large", "Medium", "Small"}, wizard.lvwImages.Items.Cast(Of ListViewItem).Select(Function(row) CStr(row.Tag)).ToArray())
        Assert.Equal("jpg", wizard.lvwImages.Items(0).SubItems(1).Text)
        ' The overview shows the large image at 300x300, and the medium box holds the 130x130 one.
        Assert.Equal(New Size(300, 300), wizard.picCoverOverview.Image.Size)
        Assert.Equal(New Size(130, 130), wizard.picCoverMedium.Image.Size)
        Assert.Contains("<ProductName>Live in Red Rocks</ProductName>", wizard.txtExport.Text)
        ' The export page keeps both the XML text and the parsed XmlDocument, the latter in its
        ' Tag.
        Assert.IsType(Of XmlDocument)(wizard.txtExport.Tag)
        ' After Back the results list has its first row selected, not the row 3 that was opened.
        wizard.btnBack.PerformClick()
        Assert.True(wizard.lvwResults.Items(0).Selected)
        CloseWizard(wizard)

        ' Catalog 4 is the book catalog: several authors are joined with ", " in the artist label,
        ' and the binding shows as the media.
        wizard = OpenDetails("osaka", 4, 0)
        Assert.Equal("Kenji Aoki, Ellen Marsh", wizard.lblArtist.Text)
        Assert.Equal("Paperback", wizard.lblMedia.Text)
        CloseWizard(wizard)

        ' Catalog 2 returns a DVD, which has no artist and no tracks. The label is therefore empty
        ' and the tracks list stays empty.
        wizard = OpenDetails("harbour", 2, 0)
        Assert.Equal("Harbour Lights", wizard.lblTitle.Text)
        Assert.Equal("", wizard.lblArtist.Text)
        Assert.Equal(0, wizard.lvwTracks.Items.Count)
        CloseWizard(wizard)
    End Sub

    <Fact>
    Public Sub SavesTracksImageAndXmlUnderTheSchemesNames()
        Dim wizard As frmWizard = OpenDetails("live hamburg", 0, 0)
        ' <B> is the title, so the cover is saved as "Live in Hamburg cover.jpg". The tracks
        ' scheme is left as the settings file gives it, so the tracks file comes out as "artist -
        ' title".
        wizard.ExportSchemeImages = "<B> cover"
        Dim tracks As String = Export(wizard, wizard.pageTracks, wizard.btnSaveTracks)
        Assert.Equal("The Paper Lanterns - Live in Hamburg.txt", Path.GetFileName(tracks))
        ' Each line of the tracks file reads "number - title", taking the number from the row's
        ' text and the title from its second column.
        Assert.Equal("1 - " & wizard.lvwTracks.Items(0).SubItems(1).Text, File.ReadAllLines(tracks)(0))

        ShowPage(wizard, wizard.pageImages)
        ' Row 1 is the medium image, so the saved file must be 130x130, and it is written as JPEG.
        wizard.lvwImages.Items(1).Selected = True
        Assert.True(wizard.btnSaveImage.Enabled)
        Dim cover As String = Export(wizard, wizard.pageImages, wizard.btnSaveImage)
        Assert.Equal("Live in Hamburg cover.jpg", Path.GetFileName(cover))
        Using saved As Image = Image.FromFile(cover)
            Assert.Equal(New Size(130, 130), saved.Size)
            Assert.Equal(Imaging.ImageFormat.Jpeg, saved.RawFormat)
        End Using

        Dim xml As String = Export(wizard, wizard.pageExport, wizard.btnSaveXML)
        Dim document As New XmlDocument
        document.Load(xml)
        Assert.Equal("Live in Hamburg", document.SelectSingleNode("Details/ProductName").InnerText)
        CloseWizard(wizard)
    End Sub

    <Fact>
    Public Sub CopiesTheShopLinkAndTheBbCode()
        Dim wizard As frmWizard = OpenDetails("live hamburg", 0, 0)
        ' The URL is read once so the clipboard check and the BB-code checks compare against the
        ' same value.
        Dim link As String = wizard.objBuyIt.Links(0).LinkData
        wizard.mnuBuyItCopyShortcut.PerformClick()
        Assert.Equal(link, Clipboard.GetText())

        ShowPage(wizard, wizard.pageTracks)
        wizard.lvwTracks.Items(1).Selected = True
        CallMember(wizard, "OnKeyUp", New KeyEventArgs(Keys.Control Or Keys.I))
        Dim code As String = Clipboard.GetText()
        ' The code opens with the large cover's URL, taken from picCoverLarge.Tag, wrapped in a
        ' link to the shop page. It then names "artist - title" as a link, and the quote closes
        ' right after track 2's line.
        Assert.StartsWith("[QUOTE][URL=" & link & "][IMG]" & wizard.picCoverLarge.Tag & "[/IMG][/URL]", code)
        Assert.Contains("[URL=" & link & "]The Paper Lanterns - Live in Hamburg[/URL]", code)
        Assert.Contains(" 2 - " & wizard.lvwTracks.Items(1).SubItems(1).Text & "[/QUOTE]", code)
        CloseWizard(wizard)
    End Sub

    <Fact>
    Public Sub TheCoverDragsOutAsAFileThatIsRemovedAfterwards()
        Dim wizard As frmWizard = OpenDetails("live hamburg", 0, 0)
        ' The drag writes the cover into the application's folder as "artist - title.jpg".
        Dim cover As String = Path.Combine(Application.StartupPath, "The Paper Lanterns - Live in Hamburg.jpg")
        ' The shell loop polls for the file up to 50 times at 0.1 s intervals, so it exits 0 only
        ' if the file appeared within about five seconds. The check still works although the file
        ' is removed afterwards.
        Dim watcher As Process = Process.Start("sh", "-c ""for i in $(seq 1 50); do [ -e '" & cover & "' ] && exit 0; sleep 0.1; done; exit 1""")
        Dim start As Point = wizard.picCoverOverview.PointToScreen(New Point(20, 20))
        ' xdotool presses inside the cover, moves 60 px so a drag starts, then drops at screen
        ' point 5,5 outside the form. RunXdotool keeps the message loop running meanwhile.
        RunXdotool("mousemove " & start.X & " " & start.Y & " mousedown 1 sleep 0.3 mousemove " & start.X + 60 & " " & start.Y + 60 & " sleep 0.3 mousemove 5 5 sleep 0.3 mouseup 1")
        watcher.WaitForExit()
        Assert.Equal(0, watcher.ExitCode)
        ' The watcher proves the file existed during the drag, and this check proves it was
        ' deleted after the drop.
        Assert.False(File.Exists(cover))
        CloseWizard(wizard)
    End Sub

    <Fact>
    Public Sub DefaultNamesFillTheSchemesAndDropIllegalCharacters()
        ' Each kind gets a different scheme so its name shows which placeholders it uses: <A> the
        ' artist and <B> the title.
        Dim wizard As frmWizard = StartWizard("ImageExportScheme=<A> - <B>", "TracksExportScheme=<B>", "XMLExportScheme=<A>")
        wizard.lblArtist.Text = "AC/DC"
        wizard.lblTitle.Text = "Who? Me: Live"
        ' Worked example: "AC/DC" and "Who? Me: Live" through "<A> - <B>" give "AC_DC - Who_ Me_
        ' Live". The slash, question mark and colon each become an underscore, and spaces stay.
        Assert.Equal("AC_DC - Who_ Me_ Live", CallMember(wizard, "GetDefaultName", "image"))
        Assert.Equal("Who_ Me_ Live", CallMember(wizard, "GetDefaultName", "tracks"))
        Assert.Equal("AC_DC", CallMember(wizard, "GetDefaultName", "xml"))
        CloseWizard(wizard)
    End Sub

    <Fact>
    Public Sub AnItemWithoutReviewsTracksOrImagesLeavesThoseEmpty()
        Dim wizard As frmWizard = StartWizard()
        Dim document As New XmlDocument
        ' A Details element with a name, a catalog and a url attribute, but no Tracks, Reviews or
        ' images.
        document.LoadXml("<Details url=""http://shop.example/1""><ProductName>Bare</ProductName><Catalog>DVD</Catalog></Details>")
        ' The result row's Tag carries the XmlElement that PopulateDetails reads for the selected
        ' row. Calling it directly by reflection skips the search and the shop.
        wizard.lvwResults.Items.Add("Bare").Tag = document.DocumentElement
        wizard.lvwResults.Items(0).Selected = True
        CallMember(wizard, "PopulateDetails")
        Assert.Equal("Bare", wizard.lblTitle.Text)
        ' With no reviews the label reads "No reviews" and no rating picture is set.
        Assert.Equal("No reviews", wizard.lblRating.Text)
        Assert.Null(wizard.picRating.Image)
        Assert.Equal(0, wizard.lvwTracks.Items.Count)
        Assert.Equal(0, wizard.lvwReviews.Items.Count)
        Assert.Equal(0, wizard.lvwImages.Items.Count)
        Assert.Null(wizard.picCoverOverview.Image)
        CloseWizard(wizard)
    End Sub

End Class
