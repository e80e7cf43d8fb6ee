' Shows video downloads in an owner-drawn details list, with one row per download. The third cell
' of each row is painted as a status panel holding text, a progress bar and a status icon.
' AddDownload and ResumeDownload each create a FileDownloader, register it in a dictionary keyed
' by downloader, and put it in the row's Tag. The downloader's progress and completion events come
' back through that dictionary to UpdateState or the completion handler, which rewrite the
' ExtendedListViewItem kept in the third sub-item's Tag. A row's Tag is set while its download
' runs, and the integer in TimeLeft picks both the status icon and which right-click actions apply
' to the row.
Imports System.IO
Imports System.Drawing.Drawing2D
Imports [Shared]

Namespace YouTubeHDTransfer
Public NotInheritable Class ListViewYouTube
    Inherits ListView

    ''' <summary>
    ''' Lets the event handlers, which only receive the sender, find the row to update; entries are
    ''' added when a download starts and removed on error, stop or completion.
    ''' </summary>
    Private downloader As New Dictionary(Of FileDownloader, ListViewItem)
    ''' <summary>
    ''' Last percentage text drawn for each row, which UpdateState compares against in download mode
    ''' 0 to skip repeated reports; AddDownload seeds it with "0".
    ''' </summary>
    Private lastPercentShown As New Dictionary(Of ListViewItem, String)()
    ''' <summary>
    ''' Source URL for each row, kept so ResumeDownload can restart a row without the caller passing
    ''' the URL again.
    ''' </summary>
    Private item_fileURL As New Dictionary(Of ListViewItem, String)()
    Private currentEditItem As ListViewItem
    ''' <summary>
    ''' Sub-item indexes that DrawSubItem paints itself; any other column, such as index 0, falls
    ''' through to default drawing.
    ''' </summary>
    Private Const ITEM_COLUMN As Integer = 1
    Private Const STATUS_COLUMN As Integer = 2

    ''' <summary>
    ''' One 120x90 thumbnail per added row; this class only appends to it, so a row's image index is
    ''' its position in insertion order.
    ''' </summary>
    Private imageList As New ImageList()
    ''' <summary>
    ''' The order of these four images fixes their indexes 0 to 3, which TimeLeft stores elsewhere
    ''' in this class: 0 downloading, 1 converting, 2 complete and 3 error.
    ''' </summary>
    Private statusImages As New ImageList()
    Private defaultFontName As String = "Segoe UI"
    Private defaultFontSize As Single = 8.25F
    Private defaultFont As New Font(defaultFontName, defaultFontSize, FontStyle.Regular, GraphicsUnit.Point)

    Public Sub New()
        MyBase.New()

        ' With OwnerDraw on, the DrawColumnHeader, DrawItem and DrawSubItem handlers below do the
        ' painting, and the two styles double-buffer it to cut flicker during frequent progress
        ' repaints.
        Me.OwnerDraw = True
        Me.SetStyle(ControlStyles.OptimizedDoubleBuffer, True)
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint, True)
        Me.View = View.Details
        Me.BackColor = Color.White
        Me.FullRowSelect = True

        ' The order of these columns fixes the sub-item indexes, so sub-item 1 holds the video
        ' name and sub-item 2 the status panel, matching ITEM_COLUMN and STATUS_COLUMN.
        Dim colTitle As ColumnHeader = Me.Columns.Add("Status", 126)
        Dim colURL As ColumnHeader = Me.Columns.Add("Video name", 305)
        Dim colSize As ColumnHeader = Me.Columns.Add("Date modified", 200)

        With Me.statusImages
            .ColorDepth = ColorDepth.Depth32Bit
            .ImageSize = New Size(16, 16)

            .Images.Add("downloading", My.Resources.status_db_loader)
            .Images.Add("converting", My.Resources.status_db_converting)
            .Images.Add("complete", My.Resources.status_db_check_green_16)
            .Images.Add("error", My.Resources.status_db_error)
        End With

        With Me.imageList
            .ColorDepth = ColorDepth.Depth32Bit
            .ImageSize = New Size(120, 90)
        End With

        Me.LargeImageList = Me.imageList

        ' set the font
        Me.Font = Me.defaultFont

    End Sub

    Private Sub ListViewYouTube_DrawColumnHeader(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawListViewColumnHeaderEventArgs) Handles Me.DrawColumnHeader
        e.DrawDefault = True
    End Sub

    ''' <summary>
    ''' Turning off default item drawing leaves each cell to DrawSubItem.
    ''' </summary>
    Private Sub ListViewYouTube_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawListViewItemEventArgs) Handles Me.DrawItem
        e.DrawDefault = False
    End Sub

    ''' <summary>
    ''' Fills the cell background first, using the highlight colour when the row is selected. Then
    ''' it draws the name text, the status panel, or the default cell, depending on the column. The
    ''' brush called colorBackground is really the text brush: white on a selected row, gray
    ''' otherwise.
    ''' </summary>
    Private Sub ListViewYouTube_DrawSubItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawListViewSubItemEventArgs) Handles Me.DrawSubItem
        Dim colorBackground As Brush

        If e.ItemState And ListViewItemStates.Selected Then
            e.Graphics.FillRectangle(SystemBrushes.Highlight, e.Bounds)
            colorBackground = Brushes.White
        Else
            ' Mod 2 gives 1 for odd indexes, so for example row 1 is white and row 0 white smoke.
            If e.ItemIndex Mod 2 Then
                e.Graphics.FillRectangle(Brushes.White, e.Bounds)
            Else
                e.Graphics.FillRectangle(Brushes.WhiteSmoke, e.Bounds)
            End If
            colorBackground = Brushes.Gray
        End If

        Select Case e.ColumnIndex
            Case ITEM_COLUMN ' video name

                Dim textStringFormat As New StringFormat()
                textStringFormat.Alignment = StringAlignment.Near
                textStringFormat.LineAlignment = StringAlignment.Center

                ' Text starts 2 pixels in from the cell's left edge and is centred vertically.
                Dim textRectangle As New Rectangle(e.Bounds.Left + 2, e.Bounds.Top, e.Bounds.Width, e.Bounds.Height)
                Dim itemBounds As RectangleF = textRectangle

                e.Graphics.DrawString(e.SubItem.Text, Me.Font, colorBackground, itemBounds, textStringFormat)

            Case STATUS_COLUMN
                Dim textStringFormat_topLeft As New StringFormat()
                textStringFormat_topLeft.Alignment = StringAlignment.Near

                Dim textStringFormat_center As New StringFormat()
                textStringFormat_center.Alignment = StringAlignment.Center

                ' The third sub-item's Tag carries the panel state that AddDownload stored, and
                ' every value drawn below comes from it.
                Dim lvi_extended As ExtendedListViewItem = DirectCast(e.SubItem.Tag, ExtendedListViewItem)

                ' Length holds the percent as text. For "40" the fraction is 0.4, and on a
                ' 200-pixel cell completedSectionWidth is CInt(0.4 * 198) = 79, of which 72 pixels
                ' get filled after the 7-pixel trim in the FillRectangle call.
                Dim percent As Double = CDbl(lvi_extended.Length) / 100
                Dim completedSectionWidth As Integer = CInt(percent * (e.Bounds.Width - 2))

                ' get the rectangle for the gradient
                Dim textRectangle As New Rectangle(e.Bounds.Left, e.Bounds.Top, e.Bounds.Width, CInt(e.Bounds.Height / 2))

                ' get the colored brush for the rectangle
                Dim linearGradientBrush As Brush = New LinearGradientBrush(textRectangle, Color.Red, Color.White, 270.0F, True)

                ' draw the completed part of the progress
                e.Graphics.FillRectangle(linearGradientBrush, e.Bounds.Left + 5, e.Bounds.Top + 61, completedSectionWidth - 7, e.Bounds.Height - 71)
                ' A new gradient brush is made on every paint, so it is disposed right after use.
                linearGradientBrush.Dispose()

                ' The three text lines sit 17 pixels apart. The percentage is centred under them
                ' inside the progress frame, which starts 60 pixels down, so these fixed offsets
                ' need rows tall enough to hold them.
                e.Graphics.DrawString("Status: " & lvi_extended.Status, Me.Font, colorBackground, e.Bounds.Left + 4, e.Bounds.Top + 7, textStringFormat_topLeft)
                e.Graphics.DrawString("Video name: " & lvi_extended.DateFile, Me.Font, colorBackground, e.Bounds.Left + 4, e.Bounds.Top + 24, textStringFormat_topLeft)
                e.Graphics.DrawString("Date modified: " & lvi_extended.DateModified, Me.Font, colorBackground, e.Bounds.Left + 4, e.Bounds.Top + 41, textStringFormat_topLeft)
                e.Graphics.DrawString(lvi_extended.Length & " percent", Me.Font, colorBackground, CSng(e.Bounds.Left + e.Bounds.Width / 2), e.Bounds.Top + 64, textStringFormat_center)

                ' draw the frame of the progress
                e.Graphics.DrawRectangle(Pens.Gray, e.Bounds.Left + 4, e.Bounds.Top + 60, e.Bounds.Width - 9, e.Bounds.Height - 70)
                ' TimeLeft is used directly as an index into statusImages, and the icon is drawn
                ' 19 pixels in from the cell's right edge.
                e.Graphics.DrawImage(Me.statusImages.Images(lvi_extended.TimeLeft), e.Bounds.Left + (e.Bounds.Width - 19), e.Bounds.Top + 5, 16, 16)

            Case Else
                e.DrawDefault = True
        End Select

    End Sub

    ''' <summary>
    ''' Adds a row and starts its download at once. statusindex becomes the first icon index, and
    ''' the new thumbnail's index is the image count minus one. The event handlers are attached
    ''' before StartDownload so events from the start of the transfer reach this control.
    ''' </summary>
    Public Sub AddDownload(ByVal url As String, ByVal destinationPath As String, ByVal videoname As String, ByVal img As Image, ByVal statusindex As Integer)

        Dim fd As FileDownloader
        Dim lvi As New ExtendedListViewItem()
        lvi.Status = "Starting..."
        lvi.DateFile = "-"
        lvi.DateModified = "-"
        lvi.Length = "0"
        lvi.TimeLeft = statusindex
        lvi.Text = videoname

        imageList.Images.Add(img)

        Dim li As ListViewItem = Me.Items.Add(videoname, "", imageList.Images.Count - 1)
        Dim itemSub As ListViewItem.ListViewSubItem = li.SubItems.Add(videoname)
        Dim imageSub As ListViewItem.ListViewSubItem = li.SubItems.Add("")

        li.SubItems(2).Tag = lvi

        ' Seeding "0" means that in download mode 0 any reports still at 0 percent change nothing,
        ' because UpdateState only redraws when the percent text changes.
        Me.lastPercentShown.Add(li, "0")
        Me.item_fileURL.Add(li, url)

        ' start the downloader
        fd = New FileDownloader()

        ' hook up status changes
        AddHandler fd.DownloadFileCompleted, AddressOf Me.dl_DownloadFileCompleted
        AddHandler fd.DownloadFileProgressChanged, AddressOf Me.dl_DownloadFileProgressChanged

        ' give it the listviewitem
        li.Tag = fd

        ' add it to our dictionary
        Me.downloader.Add(fd, li)

        ' begin the download
        fd.StartDownload(url, destinationPath)

    End Sub

    ''' <summary>
    ''' Restarts a stopped or failed row with a new downloader and the URL saved in item_fileURL, so
    ''' that entry must still exist. It resets the text and sets icon 0 but leaves Length alone, so
    ''' the bar keeps showing the old percent until progress arrives.
    ''' </summary>
    Public Sub ResumeDownload(ByVal item As ListViewItem, ByVal destinationPath As String)

        Dim fd As FileDownloader
        Dim lvi As ExtendedListViewItem = DirectCast(item.SubItems(2).Tag, ExtendedListViewItem)

        lvi.Status = "Resuming..."
        lvi.DateFile = "-"
        lvi.DateModified = "-"

        ' select the first image
        lvi.TimeLeft = 0

        item.SubItems(2).Text = String.Empty

        ' start the downloader
        fd = New FileDownloader()

        ' hook up status changes
        AddHandler fd.DownloadFileCompleted, AddressOf Me.dl_DownloadFileCompleted
        AddHandler fd.DownloadFileProgressChanged, AddressOf Me.dl_DownloadFileProgressChanged

        ' give it the listviewitem
        item.Tag = fd

        ' add it to our dictionary
        Me.downloader.Add(fd, item)

        ' begin the download
        fd.StartDownload(Me.item_fileURL(item), destinationPath)

    End Sub

    ''' <summary>
    ''' Finds the reporting downloader's row and hands the state to UpdateState; the lookup throws
    ''' if the downloader was already removed from the dictionary.
    ''' </summary>
    Private Sub dl_DownloadFileProgressChanged(ByVal sender As Object, ByVal e As DownloadFileProgressChangedEventArgs)

        Dim fd As FileDownloader = DirectCast(sender, FileDownloader)

        Dim item As ListViewItem = Me.downloader(fd)

        Me.UpdateState(item, e.State)

    End Sub

    ''' <summary>
    ''' Handles the end of a download in one of three cases: error, cancel or success. It first
    ''' refreshes the free-space label for the save folder's drive. In each case the downloader is
    ''' unregistered, and the row is either kept for Retry or removed along with its side-dictionary
    ''' entries.
    ''' </summary>
    Private Sub dl_DownloadFileCompleted(ByVal sender As Object, ByVal e As DownloadFileCompletedEventArgs)

        Dim drive As DriveInfo
        Dim fd As FileDownloader = DirectCast(sender, FileDownloader)

        Dim li As ListViewItem = Me.downloader(fd)

        Dim lvi As ExtendedListViewItem = DirectCast(li.SubItems(2).Tag, ExtendedListViewItem)

        ' DriveInfo is built from the save-folder text, and its free space is formatted for the
        ' status bar.
        drive = New DriveInfo(Form1.TextBoxSaveTo.Text)
        Form1.ToolStripStatusLabel4.Text = "Free space: " & AppState.FormatBytes(drive.TotalFreeSpace.ToString())

        If (e.[Error] IsNot Nothing) Then
            AppState.ShowInfoMessage("Error with download: " & li.Name & ": " & Trim(e.[Error].Message), Color.Red, False)
            lvi.Status = "Error"
            ' Icon index 3 is the error image, which Retry and Clear finished look for.
            lvi.TimeLeft = 3

            li.SubItems(2).Text = ""

            ' remove from dictionaries
            li.Tag = Nothing

            Dim success1 As Boolean = Me.downloader.Remove(fd)

            ' In batch mode the failed row is dropped and BatchWorker is started again with the
            ' form; the Return skips the RemoveCompleted step.
            If AppState.BatchActive Then

                Dim success2 As Boolean = Me.lastPercentShown.Remove(li)
                Dim success3 As Boolean = Me.item_fileURL.Remove(li)

                li.Remove()
                Form1.BatchWorker.RunWorkerAsync(Form1)
                Return

            End If

            If AppState.Options.RemoveCompleted Then

                Dim success2 As Boolean = Me.lastPercentShown.Remove(li)
                Dim success3 As Boolean = Me.item_fileURL.Remove(li)

                li.Remove()

            End If

        ElseIf e.Cancelled Then
            lvi.Status = "Stopped"
            ' Index 1 marks a stopped row; Retry accepts it, and Clear finished leaves it.
            lvi.TimeLeft = 1

            li.SubItems(2).Text = ""

            ' Remove clears the Tag of an active row after cancelling it, so an empty Tag here
            ' means the row is deleted. Otherwise this was a plain Stop: the row stays for Retry
            ' and only the downloader is unregistered.
            If li.Tag Is Nothing Then
                ' remove from dictionaries
                Dim success2 As Boolean = Me.lastPercentShown.Remove(li)
                Dim success3 As Boolean = Me.item_fileURL.Remove(li)
                Dim success1 As Boolean = Me.downloader.Remove(fd)

                li.Remove()

            Else

                Dim success1 As Boolean = Me.downloader.Remove(fd)
                li.Tag = Nothing

            End If

        Else
            AppState.ShowInfoMessage("Download complete: " & lvi.Text, Color.Green, False)
            AppState.TimeoutSeconds += 1

            lvi.Status = "complete"
            lvi.TimeLeft = 2
            ' On success, DateFile and DateModified take the received and total byte counts,
            ' formatted by AppState.FormatBytes.
            lvi.DateFile = AppState.FormatBytes(e.State.BytesReceived.ToString())
            lvi.DateModified = AppState.FormatBytes(e.State.TotalBytes.ToString())

            li.SubItems(2).Text = ""

            ' remove from dictionaries
            li.Tag = Nothing

            ' A completed row loses its URL and progress entries, so it cannot be resumed, and
            ' Retry also skips icon 2.
            Dim success2 As Boolean = Me.lastPercentShown.Remove(li)
            Dim success3 As Boolean = Me.item_fileURL.Remove(li)
            Dim success1 As Boolean = Me.downloader.Remove(fd)

            ' As on error, batch mode drops the row and starts the next batch step before
            ' RemoveCompleted is checked.
            If AppState.BatchActive Then
                li.Remove()
                Form1.BatchWorker.RunWorkerAsync(Form1)
                Return
            End If

            If AppState.Options.RemoveCompleted Then
                li.Remove()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Copies a DownloadState into the row's panel state. In DownloadMode 0 the row changes only
    ''' when the percent text differs from the last one shown; for example, reports at 41, 41 and 42
    ''' update it twice. Any other mode updates on every report, and both branches record the
    ''' percent shown.
    ''' </summary>
    Private Sub UpdateState(ByVal e As ListViewItem, ByVal state As DownloadState)

        Dim lvi As ExtendedListViewItem = DirectCast(e.SubItems(2).Tag, ExtendedListViewItem)

        If AppState.Options.DownloadMode = 0 Then
            Dim lastPercent As String = Me.lastPercentShown(e)

            If lastPercent <> state.ProgressPercentage.ToString() Then

                lvi.Status = "Downloading..."
                lvi.DateFile = AppState.FormatBytes(state.BytesReceived.ToString())
                lvi.DateModified = AppState.FormatBytes(state.TotalBytes.ToString())
                lvi.Length = state.ProgressPercentage.ToString()
                e.SubItems(2).Text = ""
                Me.lastPercentShown.Item(e) = state.ProgressPercentage.ToString()
            End If

        Else

            lvi.Status = "Downloading..."
            lvi.DateFile = AppState.FormatBytes(state.BytesReceived.ToString())
            lvi.DateModified = AppState.FormatBytes(state.TotalBytes.ToString())
            lvi.Length = state.ProgressPercentage.ToString()
            e.SubItems(2).Text = ""

            Me.lastPercentShown.Item(e) = state.ProgressPercentage.ToString()

        End If

    End Sub

    ''' <summary>
    ''' Releasing the right button opens the menu; the base call runs first so normal selection
    ''' handling happens.
    ''' </summary>
    Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
        MyBase.OnMouseUp(e)

        If (e.Button = MouseButtons.Right) Then
            Me.ShowMenu()
        End If
    End Sub

    ''' <summary>
    ''' Builds a new menu each time, and only when the pointer is over a row. Its actions then apply
    ''' to all selected rows, not just the one under the pointer.
    ''' </summary>
    Private Sub ShowMenu()

        Dim cms As ContextMenuStrip
        Dim p As Point
        Dim clickPoint As Point = Control.MousePosition
        p = Me.PointToClient(clickPoint)
        Dim li As ListViewHitTestInfo = Me.HitTest(p)
        cms = New ContextMenuStrip()

        If (li.Item IsNot Nothing) Then

            Dim retryItemtoolStripMenuItem As New ToolStripMenuItem("Retry", My.Resources.status_db_loader)
            AddHandler retryItemtoolStripMenuItem.Click, AddressOf Me.retryItemtoolStripMenuItem_Click
            cms.Items.Add(retryItemtoolStripMenuItem)
            Dim toolStripSeparator13 As New ToolStripSeparator()
            cms.Items.Add(toolStripSeparator13)
            Dim stopItemtoolStripMenuItem As New ToolStripMenuItem("Stop", My.Resources.status_db_converting)
            AddHandler stopItemtoolStripMenuItem.Click, AddressOf Me.stopItemtoolStripMenuItem_Click
            cms.Items.Add(stopItemtoolStripMenuItem)
            Dim toolStripSeparator14 As New ToolStripSeparator()
            cms.Items.Add(toolStripSeparator14)
            Dim removeItemtoolStripMenuItem As New ToolStripMenuItem("Remove", My.Resources.status_db_remove)
            AddHandler removeItemtoolStripMenuItem.Click, AddressOf Me.removeItemtoolStripMenuItem_Click
            cms.Items.Add(removeItemtoolStripMenuItem)
            Dim toolStripSeparator15 As New ToolStripSeparator()
            cms.Items.Add(toolStripSeparator15)
            Dim clearItemtoolStripMenuItem As New ToolStripMenuItem("Clear finished", My.Resources.status_db_clear)
            AddHandler clearItemtoolStripMenuItem.Click, AddressOf Me.clearItemtoolStripMenuItem_Click
            cms.Items.Add(clearItemtoolStripMenuItem)
            ' The menu is disposed once it has closed and its click has run.
            AddHandler cms.Closed, Sub() Me.BeginInvoke(New MethodInvoker(AddressOf cms.Dispose))
            cms.Show(clickPoint)

        End If

    End Sub

    ''' <summary>
    ''' Resumes each selected row that has no running downloader and shows icon 1 (stopped) or 3
    ''' (error). The destination is the save-folder text and the name in sub-item 1 joined with no
    ''' separator added.
    ''' </summary>
    Private Sub retryItemtoolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)

        For i As Integer = 0 To Me.Items.Count - 1

            If Me.Items(i).Selected And Me.Items(i).Tag Is Nothing Then

                Dim lvi As ExtendedListViewItem = DirectCast(Me.Items(i).SubItems(2).Tag, ExtendedListViewItem)

                If lvi.TimeLeft = 1 Or lvi.TimeLeft = 3 Then

                    Me.ResumeDownload(Me.Items(i), Form1.TextBoxSaveTo.Text & Me.Items(i).SubItems(1).Text)

                End If

            End If

        Next

    End Sub

    ''' <summary>
    ''' Cancels each selected running row that shows icon 0; the completion handler then marks it
    ''' stopped and keeps it.
    ''' </summary>
    Private Sub stopItemtoolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)

        For i As Integer = 0 To Me.Items.Count - 1

            If Me.Items(i).Selected And Me.Items(i).Tag IsNot Nothing Then

                Dim lvi As ExtendedListViewItem = DirectCast(Me.Items(i).SubItems(2).Tag, ExtendedListViewItem)

                If lvi.TimeLeft = 0 Then

                    Dim fd As FileDownloader = DirectCast(Me.Items(i).Tag, FileDownloader)

                    fd.CancelDownload()

                End If

            End If

        Next

    End Sub

    ''' <summary>
    ''' Walks backwards so that removing a row does not shift indexes still to be visited. A running
    ''' row (icon 0) is only cancelled and has its Tag cleared, which tells the completion handler
    ''' to delete it. Rows with icons 1 to 3 are removed at once along with their side-dictionary
    ''' entries.
    ''' </summary>
    Private Sub removeItemtoolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)

        For i As Integer = Me.Items.Count - 1 To 0 Step -1

            If Me.Items(i).Selected Then

                Dim lvi As ExtendedListViewItem = DirectCast(Me.Items(i).SubItems(2).Tag, ExtendedListViewItem)

                Select Case lvi.TimeLeft

                    Case 0

                        Dim fd As FileDownloader = DirectCast(Me.Items(i).Tag, FileDownloader)

                        fd.CancelDownload()

                        Me.Items(i).Tag = Nothing

                    Case 1, 2, 3

                        Dim success2 As Boolean = Me.lastPercentShown.Remove(Me.Items(i))
                        Dim success3 As Boolean = Me.item_fileURL.Remove(Me.Items(i))
                        Me.Items(i).Remove()

                End Select

            End If

        Next

    End Sub

    ''' <summary>
    ''' Removes every completed (2) or failed (3) row, selected or not, walking backwards for the
    ''' same index reason.
    ''' </summary>
    Private Sub clearItemtoolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)

        For i As Integer = Me.Items.Count - 1 To 0 Step -1

            Dim lvi As ExtendedListViewItem = DirectCast(Me.Items(i).SubItems(2).Tag, ExtendedListViewItem)

            If lvi.TimeLeft = 2 Or lvi.TimeLeft = 3 Then

                Dim success2 As Boolean = Me.lastPercentShown.Remove(Me.Items(i))
                Dim success3 As Boolean = Me.item_fileURL.Remove(Me.Items(i))
                Me.Items(i).Remove()

            End If

        Next

    End Sub

End Class
End Namespace
