''' <summary>
''' Tests the main form's video page against a local site server: loading a watch address, the
''' related list, error and login messages, preview, opening the page from the thumbnail, and
''' pasting. Each test runs its steps on the UI thread through Ui.Run and gets the form from
''' Program.Start, which points the proxy settings at that server. Most tests then call
''' Program.LoadVideo, which types the address and waits until Download is enabled and the title
''' matches. Dialogs are caught with Ui.AnswerDialogs, which is called before the action that raises
''' them. Dispose stops the server and clears the shared missing-thumbnail list.
''' </summary>
Public Class PageTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance for each test, so each test gets its own server, and Dispose
    ''' stops it afterwards.
    ''' </summary>
    Private ReadOnly Site As SiteStub.Server = SiteStub.Server.Start(0)

    Public Sub Dispose() Implements IDisposable.Dispose
        ' MissingThumbnails is reached through the type, so it is shared; clearing it keeps one
        ' test's lost thumbnails out of the next test.
        SiteStub.Server.MissingThumbnails.Clear()
        Site.Stop()
    End Sub

    <Fact>
    Public Sub WatchAddressShowsDetailsThumbnailFormatsAndRelatedVideos()
        Ui.Run(Sub()
                   Dim Main As frmMain = Program.Start(Site)
                   Program.LoadVideo(Main, "catPiano_x9")
                   Dim Video As SiteStub.Video = SiteStub.Video.Find("catPiano_x9")
                   ' The six values are compared as two arrays, so a single failure report shows
                   ' every label against the video's data.
                   Assert.Equal({Video.Title, Video.Author, Video.Published, CStr(Video.Views), Video.Rating, Video.Description},
                                {Main.lblTitle.Text, Main.lblAuthor.Text, Main.lblPublished.Text, Main.lblViews.Text, Main.lblRating.Text, Main.lblDescription.Text})
                   Assert.Equal(New Size(120, 90), Main.picVideo.Image.Size)
                   ' Only the third format option is disabled for this video; the others can be
                   ' chosen.
                   Assert.Equal({True, True, False, True, True, True}, {Main.opt1.Enabled, Main.opt2.Enabled, Main.opt3.Enabled, Main.opt4.Enabled, Main.opt5.Enabled, Main.opt6.Enabled})
                   ' Each format option carries its download address in Tag; option 2 asks for
                   ' fmt=360.
                   Assert.Equal("http://www.youtube.com/get_video?video_id=catPiano_x9&fmt=360", Main.opt2.Tag)
                   ' Related videos arrive after the page, so the test waits for all four items
                   ' and for IsLoadingRelated to drop before it reads them.
                   Assert.True(Ui.WaitFor(Function() Main.lvwSuggestions.Items.Count = 4 AndAlso Not IsLoadingRelated))
                   ' Single fails unless exactly one item has this title; that item's Tag is its
                   ' watch address.
                   Assert.Equal("http://www.youtube.com/watch?v=gtrLesson01", Main.lvwSuggestions.Items.Cast(Of ListViewItem)().Single(Function(Item) Item.Text = "Beginner guitar lesson").Tag)
               End Sub)
    End Sub

    <Fact>
    Public Sub HoldKeepsTheRelatedListEmpty()
        Ui.Run(Sub()
                   Dim Main As frmMain = Program.Start(Site)
                   ' Hold is set before the load starts, so the related list is never filled for
                   ' this video.
                   Main.chkHold.Checked = True
                   Program.LoadVideo(Main, "gtrLesson01")
                   Assert.Empty(Main.lvwSuggestions.Items)
               End Sub)
    End Sub

    <Fact>
    Public Sub UnknownVideoShowsAndLogsTheError()
        Ui.Run(Sub()
                   Dim Main As frmMain = Program.Start(Site)
                   ' The dialog handler is registered before the address is typed, so the error
                   ' box is caught and answered OK.
                   Dim Seen As List(Of String) = Ui.AnswerDialogs(DialogResult.OK)
                   ' Setting the text alone starts the load; no button is pressed.
                   Main.txtYouTube.Text = "http://www.youtube.com/watch?v=nosuchvideo"
                   Assert.True(Ui.WaitFor(Function() Seen.Count = 1))
                   Assert.Contains("404", Seen(0))
                   ' Each entry reads title, vbLf, text; cutting after the first vbLf keeps only
                   ' the message, so "Title" & vbLf & "msg" gives "msg".
                   Dim Message As String = Seen(0).Substring(Seen(0).IndexOf(vbLf) + 1)
                   ' The message is found in the log and selected, so that the colour checked
                   ' below is the colour of that entry.
                   Main.RTBLog.Select(Main.RTBLog.Find(Message), Message.Length)
                   Assert.Equal(Color.Red.ToArgb(), Main.RTBLog.SelectionColor.ToArgb())
                   Assert.False(Main.cmdDownload.Enabled)
               End Sub)
    End Sub

    <Fact>
    Public Sub RestrictedVideoAsksToLogIn()
        Ui.Run(Sub()
                   Dim Main As frmMain = Program.Start(Site)
                   ' The login question is answered No, so no login follows and Download stays
                   ' disabled.
                   Dim Seen As List(Of String) = Ui.AnswerDialogs(DialogResult.No)
                   Main.txtYouTube.Text = "http://www.youtube.com/watch?v=restrict_01"
                   Assert.True(Ui.WaitFor(Function() Seen.Count = 1))
                   Assert.Equal(AppName & vbLf & LoginRequiredMessage, Seen(0))
                   Assert.False(Main.cmdDownload.Enabled)
               End Sub)
    End Sub

    <Fact>
    Public Sub DoubleClickOnARelatedVideoLoadsIt()
        ' The site has lost one related video's thumbnail, so that video is not listed.
        SiteStub.Server.MissingThumbnails.Add("bassGuitar5")
        ' The missing thumbnail is registered before the form starts, so it is already in force
        ' when the related list loads.
        Ui.Run(Sub()
                   Dim Main As frmMain = Program.Start(Site)
                   Program.LoadVideo(Main, "gtrLesson01")
                   ' Three items instead of four, because the video without a thumbnail is left
                   ' out.
                   Assert.True(Ui.WaitFor(Function() Main.lvwSuggestions.Items.Count = 3 AndAlso Not IsLoadingRelated))
                   Dim Item As ListViewItem = Main.lvwSuggestions.Items(0)
                   ' The centre of the item's bounds, in list coordinates; bounds at X 0 with
                   ' width 100 give X 50.
                   Dim Point As Point = New Point(Item.Bounds.X + Item.Bounds.Width \ 2, Item.Bounds.Y + Item.Bounds.Height \ 2)
                   ' The cursor is put over the same point in screen coordinates, while the event
                   ' below carries it in list coordinates.
                   Cursor.Position = Main.lvwSuggestions.PointToScreen(Point)
                   ' OnMouseDoubleClick is protected, so it is called through reflection to raise
                   ' MouseDoubleClick without real mouse input.
                   GetType(Control).GetMethod("OnMouseDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Main.lvwSuggestions, {New MouseEventArgs(MouseButtons.Left, 2, Point.X, Point.Y, 0)})
                   ' The double-click puts the item's watch address into the URL box.
                   Assert.Equal(CStr(Item.Tag), Main.txtYouTube.Text)
                   Program.LoadVideo(Main, CStr(Item.Tag).Substring(31))
               End Sub)
    End Sub

    <Fact>
    Public Sub PreviewHandsThePlayerTheVideoAndStopEndsIt()
        Ui.Run(Sub()
                   Dim Main As frmMain = Program.Start(Site)
                   Program.LoadVideo(Main, "gtrSoloLive")
                   Main.cmdPreview.PerformClick()
                   ' The player's address starts with a hidden string, which is empty here.
                   Assert.Equal("gtrSoloLive", Main.SF.Movie)
                   ' Preview also switches to the Preview tab.
                   Assert.Same(Main.TPreview, Main.TabControl.SelectedTab)
                   ' Remove stops the player: its movie is cleared and Remove itself turns
                   ' disabled.
                   Main.cmdRemove.PerformClick()
                   Assert.Equal("", Main.SF.Movie)
                   Assert.False(Main.cmdRemove.Enabled)
               End Sub)
    End Sub

    <Fact>
    Public Sub ThumbnailClickOpensTheVideoPageInTheBrowser()
        ' A GUID in the name keeps each run's record file apart.
        Dim Record As String = Path.Combine(Path.GetTempPath(), "record-" & Guid.NewGuid().ToString("N") & ".txt")
        ' The record path is handed over through the OPEN_RECORD variable; the test expects that
        ' file to hold the opened address as its only line.
        Environment.SetEnvironmentVariable("OPEN_RECORD", Record)
        Ui.Run(Sub()
                   Dim Main As frmMain = Program.Start(Site)
                   Program.LoadVideo(Main, "gtrLesson01")
                   ' OnClick is protected, so the thumbnail click is raised through reflection.
                   GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Main.picVideo, {EventArgs.Empty})
                   ' The record is written outside the form, so the test waits up to 10 seconds
                   ' for the file.
                   Assert.True(Ui.WaitFor(Function() File.Exists(Record), 10))
                   Assert.Equal({"http://www.youtube.com/watch?v=gtrLesson01"}, File.ReadAllLines(Record))
               End Sub)
    End Sub

    <Fact>
    Public Sub PasteWarnsWithoutTheHiddenWatchPrefix()
        Ui.Run(Sub()
                   Dim Main As frmMain = Program.Start(Site)
                   Dim Seen As List(Of String) = Ui.AnswerDialogs(DialogResult.OK)
                   Clipboard.SetText("http://www.youtube.com/watch?v=gtrLesson01")
                   ' The message box opens and is answered inside PerformClick, so Seen is read
                   ' with no wait.
                   Main.cmdClipboard.PerformClick()
                   ' The paste check compares with a hidden string, empty here, so it warns.
                   Assert.Single(Seen)
                   ' After the warning the URL box stays empty and no load starts.
                   Assert.Equal("", Main.txtYouTube.Text)
               End Sub)
    End Sub
End Class
