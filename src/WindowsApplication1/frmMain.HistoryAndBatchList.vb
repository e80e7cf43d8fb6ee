Imports System.IO

Namespace WindowsApplication1
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private openDialogFile As OpenFileDialog

#Region "Download buton Handlers"

    Private Sub lvwDownloads_DownloadCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)

        'Look for a duplicate in the listview
        Dim bDupFound As Boolean = False
        If lvwHistory.Items.Count > 0 Then
            For i As Integer = 0 To lvwHistory.Items.Count - 1

                'Look at each item in the listview, no nested loop needed.
                If lvwHistory.Items(i).Tag = txtYouTube.Text Then
                    'Dup found
                    bDupFound = True
                    Exit For 'No reason to look any further
                End If

            Next
        End If

        ' A URL already in the completed list gets no notification, history entry or saved line.
        If Not bDupFound Then

            'No dup found
            ShowNotification(My.Resources.DL_COMPLETE_NODUP, My.Resources.NotificationImage, False)
            ' The thumbnail is added to ThumbnailImages before the item is inserted, because the
            ' item uses the last image index, Count - 1.
            AddHistoryEntry(CurrentVideo.Title, CStr(Now), txtYouTube.Text, picVideo.Image)

            'Add the thumbnail to the image list
            ThumbnailImages.Images.Add(picVideo.Image)

            'Set up the listview item
            Dim Lvi As ListViewItem = lvwHistory.Items.Insert(0, "", ThumbnailImages.Images.Count - 1)
            'Set the label
            Lvi.SubItems.Add(CurrentVideo.Title)
            'Set the date
            Lvi.SubItems.Add(CStr(Now))
            'Set the RetrieveUrl too
            Lvi.Tag = txtYouTube.Text
            Lvi.UseItemStyleForSubItems = True

            'Keep no more than fifty items in the list
            If lvwHistory.Items.Count >= 51 Then
                ' New items are inserted at index 0, so dropping the last item removes the oldest
                ' one. Once a 51st item arrives the list goes back to 50.
                lvwHistory.Items.RemoveAt(lvwHistory.Items.Count - 1)
            End If

            'Save the result in user settings
            If My.Settings.SaveHistoryText = True Then

                'Save the History
                ' [le Label] [tab] [date] [tab] [url for retrieval], as frmHistory reads it
                Dim saveString() As String = {CurrentVideo.Title, vbTab, CStr(Now), vbTab, txtYouTube.Text}

                ' For example, the line reads: title, tab, date, tab, URL.
                writeHist(String.Concat(saveString))

            End If

        End If

    End Sub

    Private Sub lvwBatch_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        Dim Url As String
        Url = txtYouTube.Text

        ' The placeholder is shown only when no thumbnail is loaded and the URL does not start
        ' with My.Resources.resUrlPrefix.
        If picVideo.Image Is Nothing And Not Url.StartsWith(My.Resources.resUrlPrefix) Then
            Me.ShowPreview(My.Resources.NoPreview)
        End If

    End Sub

    Private Sub SettingsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim frmSet As New frmSettings
        frmSet.ShowDialog()

    End Sub

    Private Sub ViewHistoryLogToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim frmHist As New frmHistory
        frmHist.ShowDialog()

    End Sub

#End Region

#Region "Menu Item Click Handlers"
    Private Sub AboutYouTubeHDTransferToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)

        Dim frmAb As New frmAbout
        frmAb.ShowDialog()

    End Sub

    Private Sub VisitOnlineHelpPageToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)

        System.Diagnostics.Process.Start("http://ytd.example")

    End Sub

    Private Sub lblHyperlink_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)

        System.Diagnostics.Process.Start("http://ytd.example")

    End Sub

    Private Sub cmdLoadList_Click(ByVal sender As Object, ByVal e As EventArgs)

        Dim linksAdded As Integer = 0

        'Open the appropriate file.
        openDialogFile.Title = My.Resources.OPEN_IMP_LAB
        ' Clearing FileName means a cancelled dialog leaves it empty. Nothing and an empty string
        ' compare equal here, so the import is skipped.
        openDialogFile.FileName = Nothing

        openDialogFile.Filter = My.Resources.IMPORT_FILTER

        'Show the dialog box and load the file.
        openDialogFile.ShowDialog()

        If openDialogFile.FileName <> Nothing Then

            'Read the lines from the file, add them by url to the listview
            Using backupFileParser As Microsoft.VisualBasic.FileIO.TextFieldParser = Microsoft.VisualBasic.FileIO.FileSystem.OpenTextFieldParser(openDialogFile.FileName)

                Do While Not backupFileParser.EndOfData
                    ' Each line must be at least 42 characters and start with the 31-character
                    ' My.Resources.resUrlPrefix. The length test runs first, so Substring never sees a short
                    ' line. Links are keyed by their own text, so ContainsKey skips exact
                    ' duplicates in the file and in the list.
                    Dim singleLine As String = backupFileParser.ReadLine

                    'Only add valid links that are not in the list yet
                    If singleLine.Length >= 42 AndAlso singleLine.Substring(0, 31) = My.Resources.resUrlPrefix AndAlso Not lvwBatch.Items.ContainsKey(singleLine) Then

                        lvwBatch.Items.Add(singleLine, singleLine, 0)

                        linksAdded += 1

                    End If

                Loop

            End Using

        End If

        ' Only notify and save when at least one new link was added.
        If linksAdded > 0 Then

            'Display notification
            ShowNotification(String.Format(My.Resources.ImportDownloads, linksAdded), My.Resources.NotificationImage, False)

            'Save the download list
            SaveDownloadList(lvwBatch)

        End If

    End Sub

    Private Sub txtBatch_TextChanged(ByVal sender As Object, ByVal e As EventArgs)

        Dim sLink As String = Trim(txtBatch.Text)

        ' The same rule as the import applies. Input that fails it is left in the textbox and
        ' nothing is shown.
        If sLink.Length >= 42 AndAlso sLink.Substring(0, 31) = My.Resources.resUrlPrefix Then

            ' Either way the textbox is cleared, but only a new link is added and saved.
            If Not lvwBatch.Items.ContainsKey(sLink) Then

                txtBatch.Text = String.Empty
                lvwBatch.Items.Add(sLink, sLink, 0)
                SaveDownloadList(lvwBatch)

            Else

                'Notify the user
                txtBatch.Text = String.Empty
                MessageBox.Show("This link is already in the download list.", "Error.", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)

            End If

        End If

    End Sub

    Private Sub RemoveSelectedYouTubeURLsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)

        lvwBatch.BeginUpdate()

        ' Walk backwards so removing an item does not shift the indexes still to be visited.
        For i As Integer = lvwBatch.Items.Count - 1 To 0 Step -1

            If lvwBatch.Items(i).Checked Then

                'Delete the entry from the Grid
                lvwBatch.Items.RemoveAt(i)

            End If

        Next

        lvwBatch.EndUpdate()

        ' An empty list deletes the saved file instead of writing an empty one.
        If lvwBatch.Items.Count > 0 Then

            SaveDownloadList(lvwBatch)

        ElseIf File.Exists(Path.Combine(AppDataFolder, "DownloadList.txt")) Then

            File.Delete(Path.Combine(AppDataFolder, "DownloadList.txt"))

        End If

    End Sub

    Private Sub RemoveAllYouTubeURLsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)

        ' Nothing is cleared or deleted unless the user answers Yes.
        If MessageBox.Show("Delete all links from the download list?", "Confirm", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then

            lvwBatch.Items.Clear()

            If File.Exists(Path.Combine(AppDataFolder, "DownloadList.txt")) Then

                File.Delete(Path.Combine(AppDataFolder, "DownloadList.txt"))

            End If

        End If

    End Sub

#End Region

End Class
End Namespace
