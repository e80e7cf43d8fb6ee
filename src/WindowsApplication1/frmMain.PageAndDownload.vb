' Handles the finished asynchronous fetch of a video page and turns the page source into video
' details and download options. Then, on a download click, it builds the target path from the
' checked format option and the naming setting and queues the file in the downloads list. On
' closing, it may ask for confirmation, then saves the window size and either saves the history or
' deletes a text file.
Imports System.IO
Imports System.Net

Namespace WindowsApplication1
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The handler removes itself first, so a later DownloadStringCompleted event reaches it only
    ''' if it is added again.
    ''' </summary>
    Private Sub GetVideoPageCompleted(ByVal sender As Object, ByVal e As DownloadStringCompletedEventArgs)
        RemoveHandler WebClient.DownloadStringCompleted, AddressOf GetVideoPageCompleted

        Me.Text = ""

        ' Both error branches show the base exception message and stop, so no parsing happens and
        ' the download button keeps its previous state.
        If e.Error IsNot Nothing Then
            WriteLog("" & e.Error.GetBaseException().Message, Color.Red, False)

            If My.Settings.EnableProxy Then
                MessageBox.Show(e.Error.GetBaseException().Message & "", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            MessageBox.Show(e.Error.GetBaseException().Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Dim PageSource As String = e.Result

        WriteLog("", Color.Black, False)

        ' A page containing this phrase is treated as restricted. The user may fetch it again
        ' through modWinInet; answering No ends the handler here.
        If PageSource.Contains("inappropriate for some users") Then
            WriteLog("", Color.Orange, False)

            If MessageBox.Show(LoginRequiredMessage, AppName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                ' DoEvents lets the form repaint before the blocking GetHttpFile call.
                Application.DoEvents()
                Me.Text = ""

                WriteLog("" & txtYouTube.Text, Color.Black, False)

                Dim WinInet As New modWinInet()
                PageSource = WinInet.GetHttpFile(txtYouTube.Text)

                Me.Text = ""

                ' The refetched source fails if it is shorter than 1000 characters or is still
                ' restricted. Or evaluates both sides, so Contains also runs on short text.
                If PageSource.Length < 1000 Or PageSource.Contains("inappropriate for some users") Then
                    MessageBox.Show("", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    WriteLog("", Color.Red, False)
                    Me.Text = ""
                    Exit Sub
                End If
            Else
                WriteLog("", Color.Black, False)
                Exit Sub
            End If
        End If

        WriteLog("", Color.Black, False)

        ' ParseVideoPage runs before ParseVideoFormats, and either one failing stops here. The
        ' labels below read CurrentVideo only after both have succeeded.
        If Not ParseVideoPage(PageSource, Me) Then
            Exit Sub
        End If

        If Not ParseVideoFormats(PageSource) Then
            Exit Sub
        End If

        lblTitle.SetInfo("", CurrentVideo.Title)
        lblAuthor.SetInfo("", CurrentVideo.Author)
        lblPublished.SetInfo("", CurrentVideo.Published)
        lblViews.SetInfo("", CurrentVideo.Views)
        lblRating.SetInfo("", CurrentVideo.Rating)
        lblDescription.SetInfo("", CurrentVideo.Description)

        Application.DoEvents()

        ' While chkHold is checked, the suggestions list keeps its current entries instead of
        ' being rebuilt from this page.
        If Not chkHold.Checked Then
            lvwSuggestions.GrabRelated(PageSource)
        End If

        ' Downloading is enabled only on this fully successful path.
        cmdDownload.Enabled = True
    End Sub

    Private Sub cmdDownload_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim FileExt As String
        Dim FileName As String = ""
        Dim FileLink As String = ""

        FileExt = ""

        If txtSavePath.Text = Nothing Then
            If Not OpenDirBrowser() Then
                Exit Sub
            End If
        End If

        ' OpenDirBrowser returning True is accepted without checking the folder again.
        Dim FolderReady As Boolean = DirExists(txtSavePath.Text)
        If Not FolderReady AndAlso Not OpenDirBrowser() Then Exit Sub

        ' Select Case True takes the first checked option and uses its Tag as the link. If no
        ' option is checked, FileLink stays empty.
        Select Case True
            Case opt1.Checked
                FileLink = CStr(opt1.Tag)
                FileExt = ""
            Case opt2.Checked
                FileLink = CStr(opt2.Tag)
                FileExt = ""
            Case opt3.Checked
                FileLink = CStr(opt3.Tag)
                FileExt = ""
            Case opt4.Checked
                FileLink = CStr(opt4.Tag)
                FileExt = ""
            Case opt5.Checked
                FileLink = CStr(opt5.Tag)
                FileExt = ""
            Case opt6.Checked
                FileLink = CStr(opt6.Tag)
                FileExt = ""
        End Select

        ' Setting 0 uses the title, 1 the ID, and 2 the ID followed by the title. Any other value
        ' leaves FileName empty before ToFileName.
        Select Case My.Settings.FileName
            Case 0
                FileName = CurrentVideo.Title
            Case 1
                FileName = CurrentVideo.VideoID
            Case 2
                FileName = CurrentVideo.VideoID & "" & CurrentVideo.Title
        End Select

        FileName = ToFileName(FileName)

        ' The downloads list is keyed by name plus extension, so the same file name cannot be
        ' queued twice.
        If lvwDownloads.Items.ContainsKey(FileName & FileExt) Then
            MessageBox.Show("", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' The path is plain concatenation, so txtSavePath must end with a separator for the file
        ' to land inside the folder.
        If File.Exists(txtSavePath.Text & FileName & FileExt) Then
            frmOverwrite.ShowDialog()

            ' OverwriteChoice is read after the dialog closes. 0 cancels, 1 deletes the existing
            ' file first, and 2 continues without deleting.
            Select Case OverwriteChoice
                Case 0
                    Exit Sub
                Case 1
                    If File.Exists(txtSavePath.Text & FileName & FileExt) Then
                        File.Delete(txtSavePath.Text & FileName & FileExt)
                    End If
                Case 2
            End Select
        End If

        WriteLog("" & FileName & FileExt, Color.Black, False)

        lvwDownloads.AddDownload(FileLink, txtSavePath.Text & FileName & FileExt, FileName & FileExt)
    End Sub

    Private Sub frmMain_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)
        Dim FormPoint As Point

        ' The first item whose ImageKey is Start or Stop triggers a prompt. No cancels the close
        ' and skips the saves below; Yes ends the scan.
        If Not My.Settings.NoExitBox Then
            If lvwDownloads.Items.Count <> 0 Then
                For X As Integer = 0 To lvwDownloads.Items.Count - 1
                    Select Case lvwDownloads.Items(X).ImageKey
                        Case "Start"
                            If MessageBox.Show("Active downloads are present, do you wish to exit?", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                                e.Cancel = True
                                Exit Sub
                            Else
                                e.Cancel = False
                                Exit For
                            End If
                        Case "Stop"
                            If MessageBox.Show("The downloader is still active, do you wish to exit?", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                                e.Cancel = True
                                Exit Sub
                            Else
                                e.Cancel = False
                                Exit For
                            End If
                    End Select
                Next
            End If
        End If

        ' Width and height go through Point so they can be stored as the Size setting.
        FormPoint = New Point(Me.Width, Me.Height)
        My.Settings.FormSize = CType(FormPoint, Size)

        ' The text file path is relative, so the deletion depends on the current working
        ' directory.
        If My.Settings.SaveHistoryBin Then
            SaveHistoryBin(Me)
        ElseIf File.Exists(ProgrammerName & ".txt") Then
            File.Delete(ProgrammerName & ".txt")
        End If
    End Sub

End Class
End Namespace
