''' <summary>
''' xUnit tests that drive frmMain's Batch tab against a SiteStub.Server listening on a free
''' loopback port. xUnit builds a new instance for each Fact, so each test gets its own server, and
''' Dispose stops it. Each test runs its body through Ui.Run and starts the program on a fresh
''' temporary save folder with StartOnBatchTab. It adds links by assigning txtBatch.Text. It then
''' checks the batch list view and the DownloadList.txt file, the dialogs collected by
''' Ui.AnswerDialogs, the colours in the log, and the downloaded bytes against Server.MediaBytes.
''' </summary>
Public Class BatchTests
    Implements IDisposable

    Private Const Watch As String = "http://www.youtube.com/watch?v="
    ''' <summary>
    ''' Port 0 lets the listener take any free port. StartOnBatchTab hands this server to
    ''' Program.Start.
    ''' </summary>
    Private ReadOnly Site As SiteStub.Server = SiteStub.Server.Start(0)
    ''' <summary>
    ''' The file the program keeps its batch list in. Tests compare it with the list view after each
    ''' change and expect it gone once every link is removed.
    ''' </summary>
    Private ReadOnly ListFile As String = Path.Combine(AppDataFolder, "DownloadList.txt")

    Public Sub Dispose() Implements IDisposable.Dispose
        ' ChunkDelay is Shared, so a value set by one test would slow every later test unless it
        ' is put back here.
        SiteStub.Server.ChunkDelay = 5
        Site.Stop()
    End Sub

    ''' <summary>
    ''' Starts the program with an empty save folder of its own and the Batch tab shown.
    ''' </summary>
    Private Function StartOnBatchTab(ByRef Folder As String) As frmMain
        ' The "N" format gives 32 hex digits with no hyphens. The trailing separator lets tests
        ' build file paths as Folder & name.
        Folder = Path.Combine(Path.GetTempPath(), "batch-" & Guid.NewGuid().ToString("N")) & Path.DirectorySeparatorChar
        Directory.CreateDirectory(Folder)
        ' The setting is written before Program.Start, so it is already in place when the form is
        ' created.
        My.Settings.SavePath = Folder
        Dim Main As frmMain = Program.Start(Site)
        Main.TabControl.SelectedTab = Main.TBatch
        Return Main
    End Function

    Private Function Links(ByVal Main As frmMain) As String()
        ' The row texts, in list order, so callers can compare the whole list with one array
        ' assert.
        Return Main.lvwBatch.Items.Cast(Of ListViewItem)().Select(Function(Item) Item.Text).ToArray()
    End Function

    Private Function Logged(ByVal Main As frmMain, ByVal Line As String) As Color
        ' Searching for the line plus vbLf proves the whole message ended a log line, not just
        ' that it appears inside a longer one.
        Assert.Contains(Line & vbLf, Main.RTBLog.Text)
        ' Find returns where the first occurrence starts, and SelectionColor then gives that
        ' range's colour. Callers compare through ToArgb because a named Color is not Equal to one
        ' built from the same ARGB value.
        Main.RTBLog.Select(Main.RTBLog.Find(Line), Line.Length)
        Return Main.RTBLog.SelectionColor
    End Function

    <Fact>
    Public Sub AddingALinkKeepsInvalidInputAndReportsOneAlreadyListed()
        Ui.Run(Sub()
                   Dim Main As frmMain = StartOnBatchTab(Nothing)
                   ' The asserts below read each entry as caption, line feed, then message text.
                   Dim Seen As List(Of String) = Ui.AnswerDialogs(DialogResult.OK)
                   Main.txtBatch.Text = "www.youtube.com/watch?v=gtrLesson01"
                   Assert.Equal("www.youtube.com/watch?v=gtrLesson01", Main.txtBatch.Text)
                   Main.txtBatch.Text = Watch & "gtrLesson01"
                   ' Assigning a full link is enough to add it, with no button press. The box is
                   ' cleared and the link is written to the list file.
                   Assert.Equal("", Main.txtBatch.Text)
                   Assert.Equal({Watch & "gtrLesson01"}, File.ReadAllLines(ListFile))
                   Main.txtBatch.Text = Watch & "gtrLesson01"
                   ' WaitFor polls until the duplicate warning has been answered.
                   Assert.True(Ui.WaitFor(Function() Seen.Count = 1))
                   Assert.Equal("Error." & vbLf & "This link is already in the download list.", Seen(0))
                   Assert.Equal("", Main.txtBatch.Text)
                   Assert.Equal({Watch & "gtrLesson01"}, Links(Main))
               End Sub)
    End Sub

    <Fact>
    Public Sub ImportAddsOnlyValidNewLinesAndNotifiesTheirCount()
        Dim Import As String = Path.Combine(Path.GetTempPath(), "links-" & Guid.NewGuid().ToString("N") & ".txt")
        ' Of these six lines, gtrLesson01 is already listed, "junk" and the bare prefix have no
        ' valid form, and catPiano_x9 appears twice. Only catPiano_x9 and drumCover-7 are added,
        ' hence the count of 2 below.
        File.WriteAllLines(Import, {Watch & "gtrLesson01", "junk", Watch, Watch & "catPiano_x9", Watch & "drumCover-7", Watch & "catPiano_x9"})
        Ui.Run(Sub()
                   Dim Main As frmMain = StartOnBatchTab(Nothing)
                   Main.txtBatch.Text = Watch & "gtrLesson01"
                   Ui.OnDialog(Sub(Dialog)
                                   ' The open-file dialog's file name box is its only editable
                                   ' (DropDown) combo box.
                                   Dialog.Controls.OfType(Of ComboBox)().Single(Function(Box) Box.DropDownStyle = ComboBoxStyle.DropDown).Text = Import
                                   Dialog.Controls.OfType(Of Button)().Single(Function(Item) Item.Text = "Open").PerformClick()
                               End Sub)
                   Main.cmdLoadList.PerformClick()
                   Assert.Equal({Watch & "gtrLesson01", Watch & "catPiano_x9", Watch & "drumCover-7"}, Links(Main))
                   Assert.Equal(Links(Main), File.ReadAllLines(ListFile))
                   ' The count is shown as the caption text of an open form, not through a dialog
                   ' that AnswerDialogs would answer.
                   Assert.Contains("2 link(s) added to the download list.", Application.OpenForms.Cast(Of Form)().Select(Function(Open) Open.Text))
               End Sub)
    End Sub

    <Fact>
    Public Sub ListMenuOpensOnARightClickAndRemovesCheckedThenAllLinks()
        Ui.Run(Sub()
                   Dim Main As frmMain = StartOnBatchTab(Nothing)
                   For Each Id As String In {"gtrLesson01", "catPiano_x9", "drumCover-7"}
                       Main.txtBatch.Text = Watch & Id
                   Next
                   Dim Item As ListViewItem = Main.lvwBatch.Items(1)
                   ' A point 20 pixels into the second row, at half its height.
                   Dim Point As New Point(Item.Bounds.X + 20, Item.Bounds.Y + Item.Bounds.Height \ 2)
                   ' The cursor is moved there too, in case the handler looks the row up from
                   ' Cursor.Position, as frmMain's double-click handlers do.
                   Cursor.Position = Main.lvwBatch.PointToScreen(Point)
                   ' OnMouseClick is protected, so reflection is used to raise a right-button
                   ' MouseClick as a real click would.
                   GetType(Control).GetMethod("OnMouseClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Main.lvwBatch, {New MouseEventArgs(MouseButtons.Right, 1, Point.X, Point.Y, 0)})
                   Assert.True(Main.MenuBatch.Visible)
                   Main.MenuBatch.Close()
                   Main.lvwBatch.Items(0).Checked = True
                   Main.lvwBatch.Items(2).Checked = True
                   ' Rows 0 and 2 are checked, so removing the checked links leaves only the
                   ' middle one, catPiano_x9.
                   Main.RemoveSelectedYouTubeURLsToolStripMenuItem.PerformClick()
                   Assert.Equal({Watch & "catPiano_x9"}, Links(Main))
                   Assert.Equal(Links(Main), File.ReadAllLines(ListFile))
                   ' Yes is the answer to the confirmation, so the whole list is cleared.
                   Dim Seen As List(Of String) = Ui.AnswerDialogs(DialogResult.Yes)
                   Main.RemoveAllYouTubeURLsToolStripMenuItem.PerformClick()
                   Assert.Equal({"Confirm" & vbLf & "Delete all links from the download list?"}, Seen)
                   Assert.Empty(Main.lvwBatch.Items)
                   Assert.False(File.Exists(ListFile))
               End Sub)
    End Sub

    ''' <summary>
    ''' 720p is chosen: the first video's file is already there, the second's page is not found, the
    ''' third lacks 720p and falls back to 360p, the fourth is queued as chosen. Links without fmt
    ''' get the site's first format.
    ''' </summary>
    <Fact>
    Public Sub BatchModeQueuesTheListSkipsAnExistingFileFallsBackAndEnds()
        ' Slow enough that no download ends (and calls NextCheck) while the batch still runs.
        SiteStub.Server.ChunkDelay = 20
        Ui.Run(Sub()
                   Dim Folder As String = Nothing
                   Dim Main As frmMain = StartOnBatchTab(Folder)
                   Dim Seen As List(Of String) = Ui.AnswerDialogs(DialogResult.OK)
                   ' A file under the name the first video would get at 720p, so that video is
                   ' skipped and logged in orange.
                   File.WriteAllText(Folder & "Beginner guitar lesson_720p.mp4", "earlier download")
                   ' noSuchVid01 is not in the stub's catalogue, so its watch page is answered
                   ' with 404 and logged in red.
                   For Each Id As String In {"gtrLesson01", "noSuchVid01", "catPiano_x9", "drumCover-7"}
                       Main.txtBatch.Text = Watch & Id
                   Next
                   Main.BatchOpt3.Checked = True
                   Assert.Equal("Log in", Main.cmdBatchMode.Text)
                   Main.cmdBatchMode.PerformClick()
                   Assert.Equal("Log out", Main.cmdBatchMode.Text)
                   Assert.True(BatchActive)
                   ' Batch mode ends by itself once it has worked through and emptied the list.
                   Assert.True(Ui.WaitFor(Function() Main.lvwBatch.Items.Count = 0 AndAlso Not BatchActive))
                   Assert.Equal("Log in", Main.cmdBatchMode.Text)
                   Assert.Equal(Color.Orange.ToArgb(), Logged(Main, "File already exists: Beginner guitar lesson_720p.mp4 - skipped.").ToArgb())
                   Assert.Equal(Color.Red.ToArgb(), Logged(Main, "Error fetching page: The remote server returned an error: (404) Not Found.").ToArgb())
                   Logged(Main, "Batch finished - the download list is empty.")
                   Dim Rows As ListViewItem() = Main.lvwDownloads.Items.Cast(Of ListViewItem)().ToArray()
                   ' Only the third and fourth videos reach the download list. The third is named
                   ' for 360p after its fallback.
                   Assert.Equal({"Cat plays the piano_360p.flv", "Drum cover of a rock classic_720p.mp4"}, Rows.Select(Function(Row) Row.Text).ToArray())
                   Assert.True(Ui.WaitFor(Function() Rows.All(Function(Row) Row.SubItems(1).Text = "Finished")))
                   ' The expected bytes are those served for fmt 240, not the quality in the file
                   ' name, because the download request names no format.
                   Assert.Equal(SiteStub.Server.MediaBytes("catPiano_x9", "240"), File.ReadAllBytes(Folder & Rows(0).Text))
                   Assert.Equal(SiteStub.Server.MediaBytes("drumCover-7", "240"), File.ReadAllBytes(Folder & Rows(1).Text))
                   ' The skipped video's existing file must stay untouched.
                   Assert.Equal("earlier download", File.ReadAllText(Folder & "Beginner guitar lesson_720p.mp4"))
                   ' The batch runs without showing any dialog.
                   Assert.Empty(Seen)
               End Sub)
    End Sub

    ''' <summary>
    ''' An empty list does not start batch mode; two addresses of one video give one file name, so
    ''' the second is skipped while the first still downloads.
    ''' </summary>
    <Fact>
    Public Sub BatchModeNeedsLinksAndSkipsANameAlreadyQueued()
        ' Media is at least 210000 bytes, which is 13 chunks of 16384 bytes, so at 100 ms each the
        ' first download lasts at least 1.3 s. That is long enough for the second link to find its
        ' name still queued.
        SiteStub.Server.ChunkDelay = 100
        Ui.Run(Sub()
                   Dim Main As frmMain = StartOnBatchTab(Nothing)
                   Dim Seen As List(Of String) = Ui.AnswerDialogs(DialogResult.OK)
                   ' With an empty list the button only shows this message and batch mode stays
                   ' off.
                   Main.cmdBatchMode.PerformClick()
                   Assert.Equal({"Dev:" & vbLf & "Can't auto login well. Sorry."}, Seen)
                   Assert.Equal("Log in", Main.cmdBatchMode.Text)
                   Assert.False(BatchActive)
                   Main.txtBatch.Text = Watch & "gtrSoloLive"
                   ' A second address for the same video id. It is still added to the list, since
                   ' only the resulting file name is compared later.
                   Main.txtBatch.Text = Watch & "gtrSoloLive&feature=related"
                   ' With this option the expected names end in .mp3 and have no quality suffix.
                   Main.BatchOpt6.Checked = True
                   Main.cmdBatchMode.PerformClick()
                   Assert.True(Ui.WaitFor(Function() Main.lvwBatch.Items.Count = 0 AndAlso Not BatchActive))
                   Assert.Equal(Color.Orange.ToArgb(), Logged(Main, "Already in the download list: Live guitar solo at the club.mp3 - skipped.").ToArgb())
                   ' Only the first address produced a download row.
                   Assert.Equal("Live guitar solo at the club.mp3", Main.lvwDownloads.Items.Cast(Of ListViewItem)().Single().Text)
                   Assert.True(Ui.WaitFor(Function() Main.lvwDownloads.Items(0).SubItems(1).Text = "Finished"))
               End Sub)
    End Sub
End Class
