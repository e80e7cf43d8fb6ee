''' <summary>
''' Tests the Search tab: searching by phrase over two result pages, the messages for no matches and
''' for a blank phrase, the most-viewed list, and loading a result by double-click. Each test starts
''' its own site server, runs its steps on the UI thread through Ui.Run, and stops the server after
''' Ui.Run returns. ShowSearch opens the main form through Program.Start and selects the Search tab.
''' Listed turns the list into one string per result, and Result builds the same string from
''' expected data, so the two can be compared directly.
''' </summary>
Public Class SearchTests
    ''' <summary>
    ''' The watch-address prefix that each result's link begins with.
    ''' </summary>
    Private Const Watch As String = "http://www.youtube.com/watch?v="

    ''' <summary>
    ''' Shows the main window on its Search tab, with the proxy setting pointing at the stand-in.
    ''' </summary>
    Private Function ShowSearch(ByVal Site As SiteStub.Server) As frmMain
        Dim Main As frmMain = Program.Start(Site)
        Main.TabControl.SelectedTab = Main.TSearch
        Return Main
    End Function

    ''' <summary>
    ''' The listed results in list order, each as its link followed by its description.
    ''' </summary>
    Private Function Listed(ByVal Main As frmMain) As String()
        ' Each result's Tag holds its link and its second column holds its description; the two
        ' are joined without a separator.
        Return Main.lvwSearch.Items.Cast(Of ListViewItem)().Select(Function(Item) CStr(Item.Tag) & Item.SubItems(1).Text).ToArray()
    End Function

    Private Function Result(ByVal Id As String, ByVal Title As String, ByVal Views As Integer) As String
        Return Watch & Id & " title=""" & Title & " - " & Views & " views"""
    End Function

    <Fact>
    Public Sub SearchListsTheMatchesOfBothPagesWithThumbnails()
        Dim Site As SiteStub.Server = SiteStub.Server.Start(0)
        Ui.Run(Sub()
                   Dim Main As frmMain = ShowSearch(Site)
                   ' ClearSearch is off, so the phrase stays in the box for the Enter search
                   ' below.
                   My.Settings.ClearSearch = False
                   Main.txtSearch.Text = "guitar"
                   ' The request lines checked below expect this sort choice to be sent as
                   ' search_sort=video_view_count.
                   Main.cboSortBy.SelectedIndex = 3
                   Main.chkCC.Checked = True
                   Main.cmdSearch.PerformClick()
                   ' Both result pages together give four matches.
                   Assert.True(Ui.WaitFor(Function() Main.lvwSearch.Items.Count = 4))
                   ' Both pages' replies race, so the order of pages in the list is not fixed.
                   Assert.Equal({Result("bassGuitar5", "Bass guitar groove in slow motion", 12877), Result("drumCover-7", "Drum cover of a rock classic", 45102),
                                 Result("gtrLesson01", "Beginner guitar lesson", 154320), Result("gtrSoloLive", "Live guitar solo at the club", 98211)},
                                Listed(Main).OrderBy(Function(Line) Line, StringComparer.Ordinal).ToArray())
                   ' One thumbnail is held for each result.
                   Assert.Equal(4, Main.lvwSearch.SmallImageList.Images.Count)
                   ' Both pages are asked for with the same phrase, sort and lang=en, differing
                   ' only in page.
                   For Each Page As String In {"1", "2"}
                       Assert.Contains("GET http://www.youtube.com/results?search_query=guitar&search_sort=video_view_count&lang=en&page=" & Page & " HTTP/1.1", Site.Requests)
                   Next
                   ' Each result's thumbnail is fetched from i.ytimg.com by its id.
                   For Each Id As String In {"gtrLesson01", "gtrSoloLive", "drumCover-7", "bassGuitar5"}
                       Assert.Contains("GET http://i.ytimg.com/vi/" & Id & "/default.jpg HTTP/1.1", Site.Requests)
                   Next
                   ' The searched phrase is added to the box's drop-down list.
                   Assert.Equal({"guitar"}, Main.txtSearch.Items.Cast(Of String)().ToArray())
                   ' Enter searches too; the phrase is kept once, and ClearSearch empties the box.
                   My.Settings.ClearSearch = True
                   ' OnKeyDown is protected, so the Enter key is raised through reflection.
                   Dim KeyDown As Reflection.MethodInfo = GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                   KeyDown.Invoke(Main.txtSearch, {New KeyEventArgs(Keys.Enter)})
                   Assert.True(Ui.WaitFor(Function() Main.lvwSearch.Items.Count = 4))
                   Assert.Equal({"guitar"}, Main.txtSearch.Items.Cast(Of String)().ToArray())
                   Assert.Equal("", Main.txtSearch.Text)
               End Sub)
        Site.Stop()
    End Sub

    <Fact>
    Public Sub EmptyPhraseAndPhraseWithoutMatchesShowTheirMessages()
        Dim Site As SiteStub.Server = SiteStub.Server.Start(0)
        Ui.Run(Sub()
                   Dim Main As frmMain = ShowSearch(Site)
                   ' Registered before the first search, so both message boxes are caught and
                   ' answered OK.
                   Dim Seen As List(Of String) = Ui.AnswerDialogs(DialogResult.OK)
                   Main.txtSearch.Text = "violin"
                   Main.cmdSearch.PerformClick()
                   Assert.True(Ui.WaitFor(Function() Seen.Count = 1))
                   ' A phrase without matches brings this box, and the list stays empty.
                   Assert.Equal("Filtering Response" & vbLf & "Search did not return any results.", Seen(0))
                   Assert.Empty(Main.lvwSearch.Items)
                   ' A phrase of blanks only counts as empty.
                   Main.txtSearch.Text = "   "
                   Main.cmdSearch.PerformClick()
                   ' The box opens modally inside PerformClick and is answered there by the dialog
                   ' timer, so Seen(1) is filled without waiting.
                   Assert.Equal("YouTube HD Transfer" & vbLf & "Please enter a search phrase.", Seen(1))
                   ' Two result requests in all: the two pages of the first search, and none for
                   ' the blank phrase.
                   Assert.Equal(2, Site.Requests.Where(Function(Line) Line.Contains("/results?")).Count())
               End Sub)
        Site.Stop()
    End Sub

    <Fact>
    Public Sub MostViewedListsTheSiteEntriesByViews()
        Dim Site As SiteStub.Server = SiteStub.Server.Start(0)
        Ui.Run(Sub()
                   Dim Main As frmMain = ShowSearch(Site)
                   Main.cmdMostViewed.PerformClick()
                   Assert.True(Ui.WaitFor(Function() Main.lvwSearch.Items.Count = 4))
                   ' This list is compared in its shown order, which runs by views from most to
                   ' fewest.
                   Assert.Equal({Result("catPiano_x9", "Cat plays the piano", 2310554), Result("gtrLesson01", "Beginner guitar lesson", 154320),
                                 Result("gtrSoloLive", "Live guitar solo at the club", 98211), Result("drumCover-7", "Drum cover of a rock classic", 45102)}, Listed(Main))
                   ' The most-viewed list comes from a single request.
                   Assert.Contains("GET http://www.youtube.com/most_viewed?o=U HTTP/1.1", Site.Requests)
               End Sub)
        Site.Stop()
    End Sub

    <Fact>
    Public Sub DoubleClickOnAResultLoadsItsVideo()
        Dim Site As SiteStub.Server = SiteStub.Server.Start(0)
        Ui.Run(Sub()
                   Dim Main As frmMain = ShowSearch(Site)
                   Main.cmdMostViewed.PerformClick()
                   Assert.True(Ui.WaitFor(Function() Main.lvwSearch.Items.Count = 4))
                   ' Item 1 is the second entry of the most-viewed list, the beginner lesson.
                   Dim Bounds As Rectangle = Main.lvwSearch.Items(1).Bounds
                   ' EventArgs carries no position, so only the cursor, 5 pixels into the row and
                   ' halfway down, points at the row.
                   Cursor.Position = Main.lvwSearch.PointToScreen(New Point(Bounds.Left + 5, Bounds.Top + Bounds.Height \ 2))
                   Dim DoubleClick As Reflection.MethodInfo = GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                   DoubleClick.Invoke(Main.lvwSearch, {EventArgs.Empty})
                   Assert.Equal(Watch & "gtrLesson01", Main.txtYouTube.Text)
                   ' Loading the result switches back to the main tab.
                   Assert.Same(Main.TYouTube, Main.TabControl.SelectedTab)
               End Sub)
        Site.Stop()
    End Sub
End Class
