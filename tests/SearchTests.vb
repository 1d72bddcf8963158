Imports System.Xml

Public Class SearchTests

    ''' <summary>
    ''' Returns the text of one column, one entry per row, in list order.
    ''' </summary>
    Private Function Column(ByVal list As ListView, ByVal index As Integer) As String()
        Return list.Items.Cast(Of ListViewItem).Select(Function(row) row.SubItems(index).Text).ToArray()
    End Function

    Private Function Headers(ByVal list As ListView) As String()
        Return list.Columns.Cast(Of ColumnHeader).Select(Function(header) header.Text).ToArray()
    End Function

    <Fact>
    Public Sub SearchesEachCatalogWithItsColumnsAndStopsAtTheLastPage()
        ' "All" plans 999 pages; the stand-in has three, so the search ends after them.
        Dim wizard As frmWizard = Search("LIVE", 0, "LastUsedResultCount=9")
        Assert.True(wizard.tabResults.Visible)
        Assert.Equal(24, wizard.lvwResults.Items.Count)
        Assert.Equal(New String() {"Artist", "Album", "Label", "Release Date", "Media", "Tracks", "Availability"}, Headers(wizard.lvwResults))
        Assert.Equal("Live in Hamburg", wizard.lvwResults.Items(0).SubItems(1).Text)
        ' A multi-disc item shows its disc count in parentheses after the media, while a single
        ' disc shows the media alone.
        Assert.Equal("Audio CD (2 Audio CD)", wizard.lvwResults.Items(0).SubItems(4).Text)
        Assert.Equal("Audio CD", wizard.lvwResults.Items(1).SubItems(4).Text)
        ' The release date is shown in the current culture's short date format, so the expected
        ' text is built the same way.
        Assert.Equal(DateValue("05 July, 1990").ToShortDateString(), wizard.lvwResults.Items(0).SubItems(3).Text)

        wizard.btnBack.PerformClick()
        ' Catalog 4 switches the result columns to the book set.
        wizard.cmbCatalog.SelectedIndex = 4
        wizard.btnNext.PerformClick()
        Assert.Equal(New String() {"Author", "Title", "Label", "Release Date", "Availability"}, Headers(wizard.lvwResults))
        Assert.Equal(New String() {"Tom Becker"}, Column(wizard.lvwResults, 0))

        wizard.btnBack.PerformClick()
        wizard.cmbCatalog.SelectedIndex = 2
        ' For the DVD catalog, column 3 is Media.
        wizard.cmbProvider.SelectedIndex = 2
        wizard.btnNext.PerformClick()
        Assert.Equal(New String() {"Title", "Label", "Release Date", "Media", "Availability"}, Headers(wizard.lvwResults))
        Assert.Equal(New String() {"DVD (2 DVD)"}, Column(wizard.lvwResults, 3))

        ' Keywords go into the request escaped, so an ampersand is searched for too.
        wizard.btnBack.PerformClick()
        ' Catalog 1 finds the one title whose name holds the ampersand, which shows that the "&"
        ' reached the search as part of the keywords.
        wizard.cmbCatalog.SelectedIndex = 1
        wizard.cmbKeywords.Text = "beethoven & mozart"
        wizard.btnNext.PerformClick()
        Assert.Equal(New String() {"Beethoven & Mozart: Quintets"}, Column(wizard.lvwResults, 1))
        CloseWizard(wizard)
    End Sub

    <Fact>
    Public Sub MaxResultsLimitsThePages()
        ' A result-count setting of 1 stops after 20 rows, fewer than the 24 that "All" returns.
        Dim wizard As frmWizard = Search("live", 0, "LastUsedResultCount=1")
        Assert.Equal(20, wizard.lvwResults.Items.Count)
        CloseWizard(wizard)
    End Sub

    <Fact>
    Public Sub UndeliverableItemsAreLeftOutOnlyWhenAsked()
        ' With ShowUndeliverable=0 the three unavailable items of the 24 are dropped, leaving 21.
        Dim wizard As frmWizard = Search("live", 0, "LastUsedResultCount=9", "ShowUndeliverable=0")
        Assert.Equal(21, wizard.lvwResults.Items.Count)
        Assert.DoesNotContain("This item is currently not available.", Column(wizard.lvwResults, 6))
        ' While chkDontShowUndeliverable is checked (set by the stored 0), out-of-print and
        ' not-available texts count as unavailable.
        Assert.False(CallMember(wizard, "IsAvailable", "Out of Print--Limited Availability"))
        Assert.True(CallMember(wizard, "IsAvailable", "Usually ships within 24 hours"))
        wizard.chkDontShowUndeliverable.Checked = False
        ' Once unchecked, even the not-available text counts as available.
        Assert.True(CallMember(wizard, "IsAvailable", "This item is currently not available."))
        CloseWizard(wizard)
    End Sub

    <Fact>
    Public Sub ASearchWithoutAMatchLeavesAnEmptyList()
        ' With "All", the service's error reply ends the paging at its first page.
        Dim watch As Stopwatch = Stopwatch.StartNew()
        Dim wizard As frmWizard = Search("nothing matches this", 0, "LastUsedResultCount=9")
        ' The five-second bound shows the error reply stopped the paging, instead of requests
        ' running on toward the 999 planned pages.
        Assert.InRange(watch.ElapsedMilliseconds, 0, 5000)
        Assert.True(wizard.tabResults.Visible)
        Assert.Equal(0, wizard.lvwResults.Items.Count)
        CloseWizard(wizard)
    End Sub

    <Fact>
    Public Sub TheSelectedResultShowsItsSmallCoverAndADoubleClickOpensItsDetails()
        Dim wizard As frmWizard = Search("live hamburg", 0)
        ' The small cover loads after the results appear, so the test waits for it.
        WaitFor(Function() Not wizard.picPreview.Image Is Nothing)
        Assert.Equal(New Size(75, 75), wizard.picPreview.Image.Size)
        ' OnDoubleClick is protected, so it is called by reflection. It opens the selected
        ' result's details like Next.
        CallMember(wizard.lvwResults, "OnDoubleClick", EventArgs.Empty)
        Assert.True(wizard.tabDetails.Visible)
        Assert.Equal("Live in Hamburg", wizard.lblTitle.Text)
        CloseWizard(wizard)
    End Sub

    <Fact>
    Public Sub DetailTextAndNodeCountFollowTheirRules()
        ' Runs of whitespace collapse to one space and the ends are trimmed.
        Assert.Equal("a b", Main.GetDetailText("  a     b "))
        ' Both numeric and named character entities are decoded.
        Assert.Equal("Grüße aus Köln", Main.GetDetailText("Gr&#252;&#223;e aus K&ouml;ln"))
        ' A tag is dropped without merging the spaces around it, so "a <i> b" keeps two spaces.
        Assert.Equal("a  b", Main.GetDetailText("a <i> b"))
        ' <p> becomes a blank line, written as two CRLFs.
        Assert.Equal("one" & vbCrLf & vbCrLf & "two", Main.GetDetailText("one<p>two"))

        Dim document As New XmlDocument
        document.LoadXml("<Details><Tracks><Track>a</Track><Track>b</Track></Tracks><Name>  x  </Name></Details>")
        ' The element overload trims the child's text, and a missing child gives "".
        Assert.Equal("x", Main.GetDetailText(document.DocumentElement, "Name"))
        Assert.Equal("", Main.GetDetailText(document.DocumentElement, "Missing"))
        Assert.Equal("2", Main.GetNodeCount(document.DocumentElement, "Tracks/Track"))
        ' GetNodeCount returns the count as a string, and "" rather than "0" when nothing matches.
        Assert.Equal("", Main.GetNodeCount(document.DocumentElement, "Reviews/CustomerReview"))
    End Sub

End Class
