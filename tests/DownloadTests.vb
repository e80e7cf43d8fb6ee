''' <summary>
''' Each test starts frmMain against a local SiteStub server, loads a video by id and clicks
''' Download. It then polls the queued ListViewItem's ImageKey or status text until the transfer
''' settles, and compares the saved file with the bytes the stub serves. Each test gets its own
''' class instance under xUnit, and so its own server and temp folder. The constructor writes that
''' folder into My.Settings before any test starts the form. ChunkDelay is shared through the
''' SiteStub.Server type rather than the instance, so Dispose puts it back after tests that slowed
''' the server.
''' </summary>
Public Class DownloadTests
    Implements IDisposable

    Private ReadOnly Site As SiteStub.Server = SiteStub.Server.Start(0)
    ''' <summary>
    ''' The trailing separator lets tests build paths by plain concatenation, as in Folder &amp;
    ''' "Beginner guitar lesson". The "N" GUID gives 32 hex digits and no hyphens, so no two
    ''' instances share a folder.
    ''' </summary>
    Private ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "downloads-" & Guid.NewGuid().ToString("N")) & Path.DirectorySeparatorChar

    ''' <summary>
    ''' My.Settings is shared by every test, so each instance resets the values it depends on before
    ''' the form is created.
    ''' </summary>
    Public Sub New()
        Directory.CreateDirectory(Folder)
        My.Settings.SavePath = Folder
        My.Settings.FileName = 0
        My.Settings.NoExitBox = False
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' A test that set ChunkDelay to 100 would otherwise slow whichever test runs next, because
        ' the value lives on the type and outlives this instance.
        SiteStub.Server.ChunkDelay = 5
        Site.Stop()
    End Sub

    ''' <summary>
    ''' Loads the video, clicks Download and returns the row that it queued.
    ''' </summary>
    Private Function Download(ByVal Main As frmMain, ByVal Id As String) As ListViewItem
        Program.LoadVideo(Main, Id)
        Main.cmdDownload.PerformClick()
        ' The new row is taken to be the list's last item. If the click queued nothing on an empty
        ' list, Items(-1) throws, and on a non-empty list an older row comes back.
        Return Main.lvwDownloads.Items(Main.lvwDownloads.Items.Count - 1)
    End Function

    ''' <summary>
    ''' Selects the row alone and clicks an item of the list's context menu.
    ''' </summary>
    Private Sub ClickMenu(ByVal Row As ListViewItem, ByVal Handler As String)
        ' Every other row is deselected so a handler that works on the selection sees Row alone.
        For Each Item As ListViewItem In Row.ListView.Items
            Item.Selected = Item Is Row
        Next
        ' The handler is a non-public instance method of DownloadStatusListView, found by name
        ' through reflection. It is invoked with the list as both target and sender, as a menu
        ' click would, without opening the menu. A misspelt name makes GetMethod return Nothing,
        ' so Invoke throws.
        GetType(DownloadStatusListView).GetMethod(Handler, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Row.ListView, {Row.ListView, EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub DownloadSavesWhatTheSiteServesAndShowsTheFreeSpace()
        Ui.Run(Sub()
                   Dim Main As frmMain = Program.Start(Site)
                   Dim Row As ListViewItem = Download(Main, "gtrLesson01")
                   Assert.Equal("Beginner guitar lesson", Row.Text)
                   ' The test asserts WaitFor's result, so a row that never reaches Finished fails
                   ' here.
                   Assert.True(Ui.WaitFor(Function() Row.ImageKey = "Finished"))
                   ' The file is saved under the video's title with no extension. Its bytes must
                   ' equal what the stub holds for the same id and the "240" key.
                   Assert.Equal(SiteStub.Server.MediaBytes("gtrLesson01", "240"), File.ReadAllBytes(Folder & "Beginner guitar lesson"))
                   Assert.StartsWith("Free space: ", Main.StatusDiskSize.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub StoppedDownloadResumesFromItsPartialFile()
        Ui.Run(Sub()
                   Dim Main As frmMain = Program.Start(Site)
                   ' The slow stream keeps the row in Downloading long enough for Stop to hit it
                   ' mid-transfer.
                   SiteStub.Server.ChunkDelay = 100
                   Dim Row As ListViewItem = Download(Main, "gtrSoloLive")
                   Assert.True(Ui.WaitFor(Function() Row.SubItems(1).Text = "Downloading"))
                   ClickMenu(Row, "OnStopClick")
                   Assert.True(Ui.WaitFor(Function() Row.ImageKey = "Stop"))
                   ' The unfinished data sits in the title with ".prog" appended. The range of 1
                   ' to total minus one proves Stop left a real partial file, neither empty nor
                   ' complete.
                   Dim PartLength As Long = New FileInfo(Folder & "Live guitar solo at the club.prog").Length
                   Assert.InRange(PartLength, 1, SiteStub.Server.MediaBytes("gtrSoloLive", "240").Length - 1)
                   ' The delay is set back to 5 before Resume so the rest arrives quickly. A full
                   ' byte match then shows the resumed part joins the partial data with nothing
                   ' lost or repeated.
                   SiteStub.Server.ChunkDelay = 5
                   ClickMenu(Row, "OnResumeClick")
                   Assert.True(Ui.WaitFor(Function() Row.ImageKey = "Finished"))
                   Assert.Equal(SiteStub.Server.MediaBytes("gtrSoloLive", "240"), File.ReadAllBytes(Folder & "Live guitar solo at the club"))
               End Sub)
    End Sub

    <Fact>
    Public Sub RemoveDuringADownloadRemovesTheRow()
        Ui.Run(Sub()
                   Dim Main As frmMain = Program.Start(Site)
                   SiteStub.Server.ChunkDelay = 100
                   Dim Row As ListViewItem = Download(Main, "drumCover-7")
                   ClickMenu(Row, "OnRemoveClick")
                   ' Again before the cancel has completed.
                   ClickMenu(Row, "OnRemoveClick")
                   ' Both Remove clicks must end with an empty list, not a leftover row.
                   Assert.True(Ui.WaitFor(Function() Main.lvwDownloads.Items.Count = 0))
               End Sub)
    End Sub

    <Fact>
    Public Sub SameNameQueuedTwiceShowsItsMessage()
        Ui.Run(Sub()
                   Dim Main As frmMain = Program.Start(Site)
                   SiteStub.Server.ChunkDelay = 100
                   ' Every dialog's text is collected into Seen and answered with OK.
                   Dim Seen As List(Of String) = Ui.AnswerDialogs(DialogResult.OK)
                   Download(Main, "bassGuitar5")
                   ' The same video is still loaded, so this click queues the same title while the
                   ' first transfer, slowed to 100, is running. Exactly one message and one row
                   ' show the second copy is refused.
                   Main.cmdDownload.PerformClick()
                   Assert.Single(Seen)
                   Assert.Single(Main.lvwDownloads.Items)
               End Sub)
    End Sub

    <Fact>
    Public Sub ExistingFileIsKeptReplacedOrQueuedAsAnswered()
        Ui.Run(Sub()
                   Dim Main As frmMain = Program.Start(Site)
                   Dim Target As String = Folder & "Cat plays the piano"
                   Dim Answer As String = "Cancel"
                   ' The lambda captures the Answer variable rather than its value, so each later
                   ' assignment changes which button the next dialog's handler clicks.
                   Ui.OnDialog(Sub(Dialog) Dialog.Controls.OfType(Of Button)().Single(Function(Choice) Choice.Text.StartsWith(Answer)).PerformClick())
                   File.WriteAllText(Target, "old")
                   Program.LoadVideo(Main, "catPiano_x9")

                   Main.cmdDownload.PerformClick()
                   ' With Cancel, nothing is queued and the existing file keeps its "old" text.
                   Assert.Empty(Main.lvwDownloads.Items)
                   Assert.Equal("old", File.ReadAllText(Target))

                   Answer = "Replace"
                   ' With Replace, one row is queued and the finished file holds the served bytes.
                   Main.cmdDownload.PerformClick()
                   Assert.Single(Main.lvwDownloads.Items)
                   Assert.True(Ui.WaitFor(Function() Main.lvwDownloads.Items(0).ImageKey = "Finished"))
                   Assert.Equal(SiteStub.Server.MediaBytes("catPiano_x9", "240"), File.ReadAllBytes(Target))

                   ' Clearing the list makes Items(0) below the new row. Rewriting "old" lets the
                   ' Queue case be told apart from Replace.
                   Main.lvwDownloads.Items.Clear()
                   File.WriteAllText(Target, "old")
                   Answer = "Queue"
                   Main.cmdDownload.PerformClick()
                   Assert.Single(Main.lvwDownloads.Items)
                   ' Right after a Queue answer the existing file still reads "old". The test then
                   ' only waits for the row to finish.
                   Assert.Equal("old", File.ReadAllText(Target))
                   Assert.True(Ui.WaitFor(Function() Main.lvwDownloads.Items(0).ImageKey = "Finished"))
               End Sub)
    End Sub

    <Fact>
    Public Sub ClosingDuringADownloadAsksFirst()
        Ui.Run(Sub()
                   Dim Main As frmMain = Program.Start(Site)
                   SiteStub.Server.ChunkDelay = 100
                   Download(Main, "gtrLesson01")
                   ' The exit question is answered No, which must cancel the close.
                   Dim Seen As List(Of String) = Ui.AnswerDialogs(DialogResult.No)
                   Main.Close()
                   ' Exactly one dialog appears, and its collected text is a line feed followed by
                   ' the question. Main stays visible because the close was refused.
                   Assert.Equal({vbLf & "Active downloads are present, do you wish to exit?"}, Seen)
                   Assert.True(Main.Visible)
               End Sub)
    End Sub

    <Fact>
    Public Sub BrowseKeepsTheChosenFolderOrShowsItMissing()
        Ui.Run(Sub()
                   ' The default form instance is used without Program.Start, since Browse needs
                   ' no site.
                   Dim Main As frmMain = My.Forms.frmMain
                   Main.Show()
                   Dim Chosen As String = Path.Combine(Path.GetTempPath(), "chosen-" & Guid.NewGuid().ToString("N"))
                   Directory.CreateDirectory(Chosen)
                   ' FolderDialog is a private field. Presetting its SelectedPath and answering OK
                   ' lets the test pick the folder without input.
                   Dim Dialog As FolderBrowserDialog = CType(GetType(frmMain).GetField("FolderDialog", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Main), FolderBrowserDialog)
                   Dialog.SelectedPath = Chosen
                   Dim Seen As List(Of String) = Ui.AnswerDialogs(DialogResult.OK)
                   Main.cmdBrowse.PerformClick()
                   ' The chosen folder is stored with "\" appended, both in the text box and in
                   ' the setting.
                   Assert.Equal(Chosen & "\", Main.txtSavePath.Text)
                   Assert.Equal(Chosen & "\", My.Settings.SavePath)
                   Assert.StartsWith(My.Resources.resDirFreeSpc, Main.StatusDiskSize.Text)

                   ' After the folder is deleted, the same SelectedPath names a missing folder.
                   ' The last collected message must end with the cant-find resource after a line
                   ' feed.
                   Directory.Delete(Chosen)
                   Main.cmdBrowse.PerformClick()
                   Assert.EndsWith(vbLf & My.Resources.resCantFindDir, Seen.Last())
               End Sub)
    End Sub
End Class
