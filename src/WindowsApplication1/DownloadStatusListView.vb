' Shows file downloads as rows in a details-mode ListView, one row per download, each driven by a
' FileDownloader whose progress and completion events rewrite the row's status and info cells and
' its icon. Three dictionaries share the bookkeeping: running downloader to row, row to last shown
' percentage, and row to source URL for resuming. A row's Tag holds its running downloader and is
' Nothing when no transfer is active, which the context-menu handlers and the completion handler
' both test. While BatchActive is set, finished or failed rows are deleted and the main form's
' batch list is told to continue with NextCheck.
Namespace WindowsApplication1
Public NotInheritable Class DownloadStatusListView
    Inherits ListView
    Private ReadOnly statusImages As New ImageList()
    ''' <summary>
    ''' An entry exists only while a transfer runs: it is added when a download starts and removed
    ''' on every completion path, so the progress and completion handlers can find their row from
    ''' the sender.
    ''' </summary>
    Private ReadOnly downloaders As Dictionary(Of FileDownloader, System.Windows.Forms.ListViewItem) = New Dictionary(Of FileDownloader, System.Windows.Forms.ListViewItem)()
    ''' <summary>
    ''' Holds the percentage text last written to the row, so UpdateProgress can skip redrawing when
    ''' the whole-number percentage has not changed; entries are created only in AddDownload and
    ''' reused on resume.
    ''' </summary>
    Private ReadOnly progressValues As Dictionary(Of System.Windows.Forms.ListViewItem, String) = New Dictionary(Of System.Windows.Forms.ListViewItem, String)()
    ''' <summary>
    ''' Kept after a cancel, and after an error that leaves the row in place, so ResumeDownload can
    ''' restart from the same URL; dropped once the row finishes or is deleted.
    ''' </summary>
    Private ReadOnly downloadUrls As Dictionary(Of System.Windows.Forms.ListViewItem, String) = New Dictionary(Of System.Windows.Forms.ListViewItem, String)()
    Private lastItem As ListViewItem
    ''' <summary>
    ''' Column order matches the Columns.Add calls in the constructor; the code indexes SubItems(1)
    ''' for the status word and SubItems(2) for size or error text.
    ''' </summary>
    Private Const FileColumn As Integer = 0
    Private Const SpeedColumn As Integer = 1
    Private Const InfoColumn As Integer = 2
    ''' <summary>
    ''' Raised when a download outside batch mode has finished; UserState is its DownloadState.
    ''' </summary>
    Public Event DownloadCompleted As System.ComponentModel.AsyncCompletedEventHandler

    ''' <summary>
    ''' Double buffering reduces flicker from frequent cell updates. The image keys also serve as
    ''' each row's state, which the menu handlers read from ImageKey.
    ''' </summary>
    Public Sub New()
        SetStyle(ControlStyles.OptimizedDoubleBuffer, True)
        SetStyle(ControlStyles.AllPaintingInWmPaint, True)
        Me.View = View.Details
        Me.Columns.Add("File", 358)
        Me.Columns.Add("Speed", 90)
        Me.Columns.Add("Info", 180, HorizontalAlignment.Center)
        Me.FullRowSelect = True
        statusImages.ColorDepth = ColorDepth.Depth32Bit
        statusImages.Images.Add("Start", My.Resources._Start)
        statusImages.Images.Add("Stop", My.Resources._Stop)
        statusImages.Images.Add("Finished", My.Resources._Finished)
        statusImages.Images.Add("Error", My.Resources._Error)
        Me.SmallImageList = statusImages
    End Sub

    Public Sub AddDownload(url As String, destinationPath As String, videoname As String)
        ' Image index 0 is the "Start" image; ImageKey below sets the same icon by name. Sub-items
        ' are added in column order: status, then info.
        Dim item As ListViewItem = Me.Items.Add(videoname, videoname, 0)
        item.SubItems.Add("")
        item.SubItems.Add("0 MB")
        item.ImageKey = "Start"
        ' All bookkeeping is registered before DownloadFileAsync so that any event it raises finds
        ' the row in the dictionaries.
        progressValues.Add(item, "")
        downloadUrls.Add(item, url)
        Dim downloader As FileDownloader = New FileDownloader()
        AddHandler downloader.DownloadFileCompleted, AddressOf OnDownloadFileCompleted
        AddHandler downloader.DownloadFileProgressChanged, AddressOf OnDownloadProgress
        item.Tag = downloader
        downloaders.Add(downloader, item)
        downloader.DownloadFileAsync(url, destinationPath)
    End Sub

    ''' <summary>
    ''' Expects a row made by AddDownload whose downloadUrls and progressValues entries still exist;
    ''' otherwise the lookup below throws KeyNotFoundException. A new FileDownloader is created, so
    ''' the finished one's dictionary key is never reused.
    ''' </summary>
    Public Sub ResumeDownload(item As ListViewItem, destinationPath As String)
        item.SubItems(1).Text = ""
        item.SubItems(2).Text = "0 MB"
        item.ImageKey = "Start"
        Dim downloader As New FileDownloader()
        AddHandler downloader.DownloadFileCompleted, AddressOf OnDownloadFileCompleted
        AddHandler downloader.DownloadFileProgressChanged, AddressOf OnDownloadProgress
        item.Tag = downloader
        downloaders.Add(downloader, item)
        downloader.DownloadFileAsync(downloadUrls(item), destinationPath)
    End Sub

    ''' <summary>
    ''' The row is looked up by sender; the indexer throws if the downloader has already been
    ''' removed from the map.
    ''' </summary>
    Private Sub OnDownloadProgress(sender As Object, e As DownloadFileProgressChangedEventArgs)
        Dim downloader As FileDownloader = DirectCast(sender, FileDownloader)
        Dim item As ListViewItem = downloaders(downloader)
        Me.UpdateProgress(item, DirectCast(e.UserState, DownloadState))
    End Sub

    ''' <summary>
    ''' Handles three outcomes: error, cancel, success. After an error or success, the free-space
    ''' label is refreshed from the drive of the save path in the main form.
    ''' </summary>
    Private Sub OnDownloadFileCompleted(sender As Object, e As DownloadFileCompletedEventArgs)
        Dim downloader As FileDownloader = DirectCast(sender, FileDownloader)
        Dim item As ListViewItem = downloaders(downloader)
        If e.Error IsNot Nothing Then
            WriteLog("Unable to download file #" & item.Text & ": " & e.Error.GetBaseException().Message, Color.Red, False)
            item.SubItems(1).Text = "Error"
            item.SubItems(2).Text = e.Error.GetBaseException().Message
            item.ImageKey = "Error"
            item.Tag = Nothing
            downloaders.Remove(downloader)
            Dim driveInfoFreeSpace As IO.DriveInfo = New IO.DriveInfo(My.Forms.frmMain.txtSavePath.Text)
            My.Forms.frmMain.StatusDiskSize.Text = "Free space: " & FormatSize(driveInfoFreeSpace.AvailableFreeSpace)

            ' In batch mode a failed row is deleted and the batch moves on. Outside batch mode,
            ' RemoveDownErr also deletes it; otherwise the row stays with its URL so Resume can
            ' retry it.
            If BatchActive Then
                progressValues.Remove(item)
                downloadUrls.Remove(item)
                item.Remove()
                My.Forms.frmMain.lvwBatch.NextCheck(My.Forms.frmMain)
                Exit Sub
            ElseIf My.Settings.RemoveDownErr Then
                progressValues.Remove(item)
                downloadUrls.Remove(item)
                item.Remove()
            End If
        ElseIf e.Canceled Then
            item.SubItems(1).Text = "Canceled"
            item.ImageKey = "Stop"
            If item.Tag Is Nothing Then
                progressValues.Remove(item)
                downloadUrls.Remove(item)
                downloaders.Remove(downloader)
                item.Remove()
                Exit Sub
            End If
            downloaders.Remove(downloader)
            item.Tag = Nothing
        Else
            WriteLog("File #" & item.Text, Color.Green, False)
            item.SubItems(1).Text = "Finished"
            item.SubItems(2).Text = FormatSize(e.State.CurrentBytes) & "/" & FormatSize(e.State.TotalBytes) & ""
            item.ImageKey = "Finished"
            item.Tag = Nothing
            progressValues.Remove(item)
            downloadUrls.Remove(item)
            downloaders.Remove(downloader)
            Dim driveInfoFreeSpace As IO.DriveInfo = New IO.DriveInfo(My.Forms.frmMain.txtSavePath.Text)
            My.Forms.frmMain.StatusDiskSize.Text = "Free space: " & FormatSize(driveInfoFreeSpace.AvailableFreeSpace)
            If BatchActive Then
                item.Remove()
                My.Forms.frmMain.lvwBatch.NextCheck(My.Forms.frmMain)
                Exit Sub
            ElseIf My.Settings.RemoveDownErr Then
                item.Remove()
            End If
            ' Raised only on success, and only outside batch mode, even when RemoveDownErr has
            ' just deleted the row.
            RaiseEvent DownloadCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(Nothing, False, e.State))
        End If
    End Sub

    ''' <summary>
    ''' When UpdateRealTime is 0, the cells are rewritten only when the whole-number percentage
    ''' changes. Example: stored "42" and a 42% event changes nothing, but a 43% event writes
    ''' "&lt;current&gt;/&lt;total&gt;, 43%". Any other UpdateRealTime value rewrites the cells on
    ''' every event.
    ''' </summary>
    Private Sub UpdateProgress(item As System.Windows.Forms.ListViewItem, State As DownloadState)
        If UpdateRealTime = 0 Then

            Dim lastProgress As String = progressValues(item)

            Dim progressLoad As Integer = State.ProgressPercentage
            If lastProgress <> progressLoad.ToString() Then
                item.SubItems(1).Text = "Downloading"
                Dim infoSubItem As ListViewItem.ListViewSubItem = item.SubItems(2)
                ' New String(5) makes six slots, indices 0 through 5.
                Dim parts As String() = New String(5) {}
                parts(0) = FormatSize(State.CurrentBytes)
                parts(1) = "/"
                parts(2) = FormatSize(State.TotalBytes)
                parts(3) = ", "
                parts(4) = State.ProgressPercentage.ToString()
                parts(5) = "%"
                infoSubItem.Text = String.Concat(parts)
                progressValues(item) = State.ProgressPercentage.ToString()
            End If

            Exit Sub
        End If
        item.SubItems(1).Text = "Downloading"
        Dim progressSubItem As ListViewItem.ListViewSubItem = item.SubItems(2)
        Dim textParts As String() = New String(5) {}
        textParts(0) = FormatSize(State.CurrentBytes)
        textParts(1) = "/"
        textParts(2) = FormatSize(State.TotalBytes)
        textParts(3) = ", "
        textParts(4) = State.ProgressPercentage.ToString()
        textParts(5) = "%"
        progressSubItem.Text = String.Concat(textParts)
        progressValues(item) = State.ProgressPercentage.ToString()
    End Sub

    ''' <summary>
    ''' The menu opens on right-button release, after the base class has handled the click.
    ''' </summary>
    Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
        MyBase.OnMouseUp(e)
        If e.Button = MouseButtons.Right Then
            Me.ShowContextMenu()
        End If
    End Sub

    ''' <summary>
    ''' A new menu is built each time and appears only when the cursor is over a row. Its actions
    ''' act on all selected rows, not just the row under the cursor.
    ''' </summary>
    Private Sub ShowContextMenu()
        Dim menu As ContextMenuStrip
        Dim clientPoint As Point
        Dim cursorPoint As Point = Cursor.Position
        clientPoint = Me.PointToClient(cursorPoint)
        Dim hitInfo As ListViewHitTestInfo = Me.HitTest(clientPoint)
        menu = New ContextMenuStrip()
        If hitInfo.Item IsNot Nothing Then

            Dim resumeItem As ToolStripMenuItem = New ToolStripMenuItem("Resume", My.Resources._Start)
            AddHandler resumeItem.Click, AddressOf OnResumeClick
            Dim index As Integer = menu.Items.Add(resumeItem)
            Dim separator1 As ToolStripSeparator = New ToolStripSeparator()
            index = menu.Items.Add(separator1)
            Dim stopItem As ToolStripMenuItem = New ToolStripMenuItem("Stop", My.Resources._Stop)
            AddHandler stopItem.Click, AddressOf OnStopClick
            index = menu.Items.Add(stopItem)
            Dim separator2 As ToolStripSeparator = New ToolStripSeparator()
            index = menu.Items.Add(separator2)
            Dim removeItem As ToolStripMenuItem = New ToolStripMenuItem("Remove", My.Resources._Remove)
            AddHandler removeItem.Click, AddressOf OnRemoveClick
            index = menu.Items.Add(removeItem)
            Dim separator3 As ToolStripSeparator = New ToolStripSeparator()
            index = menu.Items.Add(separator3)
            Dim clearItem As ToolStripMenuItem = New ToolStripMenuItem("Remove finished and failed", My.Resources._DownErr)
            AddHandler clearItem.Click, AddressOf OnClearFinishedClick
            index = menu.Items.Add(clearItem)
            ' The menu is disposed once it has closed and its click has run.
            AddHandler menu.Closed, Sub() Me.BeginInvoke(New MethodInvoker(AddressOf menu.Dispose))
            menu.Show(cursorPoint)
        End If
    End Sub

    ''' <summary>
    ''' Resumes only selected rows with no running transfer whose icon is "Stop" or "Error". The
    ''' destination is the save path text joined straight to the row text, with no separator added.
    ''' </summary>
    Private Sub OnResumeClick(sender As Object, e As EventArgs)
        For i As Integer = 0 To Me.Items.Count - 1
            If Me.Items(i).Selected And Me.Items(i).Tag Is Nothing Then
                If Me.Items(i).ImageKey = "Stop" Or Me.Items(i).ImageKey = "Error" Then
                    ResumeDownload(Me.Items(i), My.Forms.frmMain.txtSavePath.Text & Me.Items(i).Text)
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Cancels only selected rows that are running. The Tag is left set, so the completion handler
    ''' keeps the row as "Stop".
    ''' </summary>
    Private Sub OnStopClick(sender As Object, e As EventArgs)
        Dim downloader As FileDownloader
        For i As Integer = 0 To Me.Items.Count - 1
            If Me.Items(i).Selected And Not Me.Items(i).Tag Is Nothing Then
                If Me.Items(i).ImageKey = "Start" Then
                    downloader = DirectCast(Me.Items(i).Tag, FileDownloader)
                    downloader.CancelAsync()
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Walks backwards because removing a row shifts the indexes of the rows after it. A running
    ''' row is not removed here; the completion handler deletes it after the cancel ends.
    ''' </summary>
    Private Sub OnRemoveClick(sender As Object, e As EventArgs)
        For i As Integer = Me.Items.Count - 1 To 0 Step -1
            If Me.Items(i).Selected Then
                Dim downloader As FileDownloader
                Dim state As String = Me.Items(i).ImageKey
                Select Case state
                    Case "Start"
                        downloader = DirectCast(Me.Items(i).Tag, FileDownloader)
                        ' Clearing the Tag after canceling tells the completion handler to delete
                        ' the row once the cancel finishes; a second Remove before then finds no
                        ' downloader left to cancel.
                        If downloader IsNot Nothing Then downloader.CancelAsync()
                        Me.Items(i).Tag = Nothing
                    ' Idle rows are removed at once, with their dictionary entries, so no
                    ' bookkeeping is left for a deleted row.
                    Case "Stop", "Finished", "Error"
                        progressValues.Remove(Me.Items(i))
                        downloadUrls.Remove(Me.Items(i))
                        Me.Items(i).Remove()
                End Select
            End If
        Next
    End Sub

    ''' <summary>
    ''' Acts on every finished or failed row, selected or not, walking backwards for the same
    ''' index-shift reason as OnRemoveClick.
    ''' </summary>
    Private Sub OnClearFinishedClick(sender As Object, e As EventArgs)
        For i As Integer = Me.Items.Count - 1 To 0 Step -1
            If Me.Items(i).ImageKey = "Finished" Or Me.Items(i).ImageKey = "Error" Then
                progressValues.Remove(Me.Items(i))
                downloadUrls.Remove(Me.Items(i))
                Me.Items(i).Remove()
            End If
        Next
    End Sub
End Class
End Namespace
