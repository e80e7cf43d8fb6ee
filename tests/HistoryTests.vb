''' <summary>
''' These tests check that, with text and binary history on, finished downloads appear in the
''' history tab. Each one is also written tab-separated to history.txt under AppDataFolder, and the
''' list returns when a new form starts. The frmHistory dialog is driven through Ui.OnDialog to
''' remove one entry and load another, and a malformed history file is checked to be deleted. The
''' constructor clears history.txt, the file named after ProgrammerName and the shared HistoryItems,
''' so entries from an earlier test never show. Each instance owns its stub server, which Dispose
''' stops.
''' </summary>
Public Class HistoryTests
    Implements IDisposable

    Private ReadOnly Site As SiteStub.Server = SiteStub.Server.Start(0)
    ''' <summary>
    ''' The path is the same for every test, which is why the constructor deletes the file first.
    ''' </summary>
    Private ReadOnly HistoryText As String = Path.Combine(AppDataFolder, "history.txt")

    Public Sub New()
        Dim Folder As String = Path.Combine(Path.GetTempPath(), "history-" & Guid.NewGuid().ToString("N")) & Path.DirectorySeparatorChar
        Directory.CreateDirectory(Folder)
        My.Settings.SavePath = Folder
        My.Settings.SaveHistoryText = True
        My.Settings.SaveHistoryBin = True
        File.Delete(HistoryText)
        ' File.Delete does nothing when the file is absent. The relative ProgrammerName & ".txt"
        ' path resolves against the current directory.
        File.Delete(ProgrammerName & ".txt")
        ' Resetting HistoryItems keeps entries gathered by another test's form out of this one.
        HistoryItems = Nothing
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Site.Stop()
    End Sub

    ''' <summary>
    ''' Loads the video, downloads it and waits until it is finished.
    ''' </summary>
    Private Sub Download(ByVal Main As frmMain, ByVal Id As String)
        Program.LoadVideo(Main, Id)
        Main.cmdDownload.PerformClick()
        ' The wait needs every row Finished, not just the new one. All is True on an empty list,
        ' so if the click queued nothing the wait passes at once.
        Assert.True(Ui.WaitFor(Function() Main.lvwDownloads.Items.Cast(Of ListViewItem)().All(Function(Row) Row.ImageKey = "Finished")))
    End Sub

    Private Function Rows(ByVal List As ListView) As String()
        ' Each row is flattened to its column 1 text, a space and the URL kept in its Tag, which
        ' is the shape of the strings in Expected.
        Return List.Items.Cast(Of ListViewItem)().Select(Function(Row) Row.SubItems(1).Text & " " & CStr(Row.Tag)).ToArray()
    End Function

    <Fact>
    Public Sub FinishedDownloadsEnterTheHistoryTabAndFileAndComeBackAfterARestart()
        ' The piano video is downloaded second but listed first, so the tab shows the newest entry
        ' at the top.
        Dim Expected() As String = {"Cat plays the piano http://www.youtube.com/watch?v=catPiano_x9", "Beginner guitar lesson http://www.youtube.com/watch?v=gtrLesson01"}
        Ui.Run(Sub()
                   Dim Main As frmMain = Program.Start(Site)
                   Download(Main, "gtrLesson01")
                   Download(Main, "catPiano_x9")
                   Assert.True(Ui.WaitFor(Function() Main.lvwHistory.Items.Count = 2))
                   Assert.Equal(Expected, Rows(Main.lvwHistory))
                   Assert.Equal(My.Resources.DL_COMPLETE_NODUP, Main.NotifyIcon.BalloonTipText)
                   ' history.txt keeps the opposite order, oldest first. Each line is
                   ' tab-separated, with the title in field 0 and the URL in field 2.
                   Assert.Equal({"Beginner guitar lesson", "Cat plays the piano"}, File.ReadAllLines(HistoryText).Select(Function(Line) Line.Split(vbTab(0))(0)))
                   Assert.Equal("http://www.youtube.com/watch?v=catPiano_x9", File.ReadAllLines(HistoryText)(1).Split(vbTab(0))(2))
                   Main.Close()
               End Sub)
        ' A second Ui.Run after Main.Close starts a new form, so Expected can only come back from
        ' the saved history.
        Ui.Run(Sub()
                   Dim Main As frmMain = Program.Start(Site)
                   Assert.Equal(Expected, Rows(Main.lvwHistory))
                   Dim Row As ListViewItem = Main.lvwHistory.Items(1)
                   ' The cursor is put over the second row, 5 pixels in and half its height down.
                   ' OnDoubleClick is then raised by reflection, and it carries no position, so
                   ' the cursor picks the row.
                   Cursor.Position = Main.lvwHistory.PointToScreen(New Point(Row.Bounds.X + 5, Row.Bounds.Y + Row.Bounds.Height \ 2))
                   GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Main.lvwHistory, {EventArgs.Empty})
                   Assert.Equal("http://www.youtube.com/watch?v=gtrLesson01", Main.txtYouTube.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub HistoryDialogRemovesOneAndLoadsTheOther()
        ' Each seeded line holds a title, a date and a URL, separated by tabs.
        File.WriteAllLines(HistoryText, {"Beginner guitar lesson" & vbTab & "01/02/2026" & vbTab & "http://www.youtube.com/watch?v=gtrLesson01",
                                         "Cat plays the piano" & vbTab & "02/02/2026" & vbTab & "http://www.youtube.com/watch?v=catPiano_x9"})
        Ui.Run(Sub()
                   Dim Main As frmMain = Program.Start(Site)
                   Dim Shown As Integer = 0
                   Ui.OnDialog(Sub(Dialog)
                                   Dim History As frmHistory = DirectCast(Dialog, frmHistory)
                                   Shown += 1
                                   ' Shown counts openings: the first sees both entries, and the
                                   ' second sees one after the removal.
                                   Assert.Equal(3 - Shown, History.TextHistory.Items.Count)
                                   If Shown = 1 Then
                                       History.TextHistory.Items(0).Selected = True
                                       History.RemoveSelected.PerformClick()
                                       History.Close()
                                   Else
                                       Dim Row As ListViewItem = History.TextHistory.Items(0)
                                       Cursor.Position = History.TextHistory.PointToScreen(New Point(Row.Bounds.X + 5, Row.Bounds.Y + 5))
                                       ' A right-click at the row's position is raised by
                                       ' reflection, with the cursor moved there too. The menu it
                                       ' opens is closed before LoadVideo is clicked, which acts
                                       ' on the remaining piano entry.
                                       GetType(Control).GetMethod("OnMouseDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(History.TextHistory, {New MouseEventArgs(MouseButtons.Right, 1, Row.Bounds.X + 5, Row.Bounds.Y + 5, 0)})
                                       History.MenuHistory.Close()
                                       History.LoadVideo.PerformClick()
                                   End If
                               End Sub)
                   Main.ViewHistoryLogToolStripMenuItem.PerformClick()
                   ' After the first opening, the file keeps only the entry that was not removed.
                   Assert.Equal({"Cat plays the piano"}, File.ReadAllLines(HistoryText).Select(Function(Line) Line.Split(vbTab(0))(0)))
                   Main.ViewHistoryLogToolStripMenuItem.PerformClick()
                   Assert.Equal(2, Shown)
                   Assert.Equal("http://www.youtube.com/watch?v=catPiano_x9", Main.txtYouTube.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub HistoryDialogDeletesAnInvalidFileAndTellsWhenHistoryIsOff()
        ' Text without tabs in the history file is what the dialog is expected to reject.
        File.WriteAllText(HistoryText, "not a history line")
        Ui.Run(Sub()
                   Dim Main As frmMain = Program.Start(Site)
                   Dim Seen As New List(Of String)
                   Dim Status As New Dictionary(Of Form, String)
                   Ui.OnDialog(Sub(Dialog)
                                   If TypeOf Dialog Is frmHistory Then
                                       ' The status label is read only on the opening made with
                                       ' text history off. Keying by form keeps one entry per
                                       ' dialog.
                                       If Not My.Settings.SaveHistoryText Then Status(Dialog) = DirectCast(Dialog, frmHistory).ToolStripStatusLabel.Text
                                       Dialog.Close()
                                   Else
                                       ' Any other dialog, the message about the bad file, is
                                       ' recorded and closed with OK.
                                       Seen.Add(Ui.DialogText(Dialog))
                                       Dialog.DialogResult = DialogResult.OK
                                   End If
                               End Sub)
                   Main.ViewHistoryLogToolStripMenuItem.PerformClick()
                   Assert.Single(Seen)
                   ' One message was shown and the invalid file is gone.
                   Assert.False(File.Exists(HistoryText))
                   My.Settings.SaveHistoryText = False
                   Main.ViewHistoryLogToolStripMenuItem.PerformClick()
                   ' Only the second opening recorded a status, and its label reads "Historial
                   ' desactivado".
                   Assert.Equal({"Historial desactivado"}, Status.Values)
               End Sub)
    End Sub
End Class
