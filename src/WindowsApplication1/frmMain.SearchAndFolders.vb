' Handles the main form's search tab, list double-clicks, window resizing and save-folder
' controls. StartSearch turns the search box text and filter choices into one request string for
' lvwSearch.DoSearch and keeps earlier phrases in the search box's list. Double-clicking a row in
' the search, history or suggestions list copies its Tag into txtYouTube and switches to the
' TYouTube tab. Minimizing hides the form until the tray icon is double-clicked. The folder
' browser writes the chosen path to txtSavePath and the SavePath setting, which cmdOpen then
' opens.
Imports System.IO

Namespace WindowsApplication1
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reused by OpenDirBrowser on each call, so its last SelectedPath carries over to the next
    ''' use.
    ''' </summary>
    Private dlgFolderBrowser As FolderBrowserDialog

#Region " Menu Items "

    ''' <summary>
    ''' Index 0 of each combo box adds nothing, so default choices give no filter text. For example,
    ''' cboDuration at 2 with chkCC checked gives resResultsLengthMedium followed by resRestr2Engl.
    ''' </summary>
    Private Sub StartSearch()
        Dim IsNewPhrase As Boolean
        Dim Index As Integer
        ' VB concatenation treats Nothing as empty, so the first appended fragment needs no
        ' special case.
        Dim strResults As String = Nothing

        ' Trimming comes before the check, and VB treats an empty string as equal to Nothing, so
        ' blank or space-only input stops at the message below.
        Dim strSearchPhrase As String = Trim(txtSearch.Text)

        'check for some criteria
        If strSearchPhrase = Nothing Then
            'This is displayed as a message box
            MessageBox.Show(My.Resources.resNoSearchStringMsg, My.Resources.resExclamation, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' Fragments are appended in this fixed order, and each block adds at most one fragment.
        Select Case cboDuration.SelectedIndex
            Case 1
                strResults = My.Resources.resResultsLengthShort
            Case 2
                strResults = My.Resources.resResultsLengthMedium
            Case 3
                strResults = My.Resources.resResultsLengthLong
        End Select

        Select Case cboCategory.SelectedIndex
            Case 1
                strResults = strResults & My.Resources.resDefStandard
            Case 2
                strResults = strResults & My.Resources.resDefHigh
            Case 3
                strResults = strResults & My.Resources.resDefHD
        End Select

        Select Case cboUploadDate.SelectedIndex
            Case 1
                strResults = strResults & My.Resources.resSourceHQ
            Case 2
                strResults = strResults & My.Resources.resSourceStd
        End Select

        Select Case cboSortBy.SelectedIndex
            Case 1
                strResults = strResults & My.Resources.resRelevance
            Case 2
                strResults = strResults & My.Resources.resUpldDate
            Case 3
                strResults = strResults & My.Resources.resViewCount
            Case 4
                strResults = strResults & My.Resources.resRating
        End Select

        If chkCC.Checked Then
            strResults = strResults & My.Resources.resRestr2Engl
        End If

        If chkHD.Checked Then
            strResults = strResults & My.Resources.resRestrSafe
        End If

        Me.Text = My.Resources.resSearching

        WriteLog(My.Resources.resSearchingFor & strSearchPhrase, Color.Black, False)

        ' Each occurrence of the separator resource in the phrase is replaced by the joiner
        ' resource. The phrase then sits between the URL resource and the filter suffix.
        lvwSearch.DoSearch(My.Resources.resSearchUrl & Replace(strSearchPhrase, My.Resources.resSearchSeparator, My.Resources.resSearchJoiner) & strResults)

        IsNewPhrase = True

        ' The untrimmed box text is compared with each stored item, so only an exact match
        ' prevents a new entry.
        For Index = 0 To txtSearch.Items.Count - 1
            If txtSearch.Text = txtSearch.Items.Item(Index) Then
                IsNewPhrase = False
                Exit For
            End If
        Next Index

        If IsNewPhrase = True Then
            txtSearch.Items.Add(txtSearch.Text)
        End If

        ' Clearing must follow the history update, or an empty string would be checked and stored
        ' instead of the phrase.
        If My.Settings.ClearSearch = True Then txtSearch.Text = Nothing

    End Sub

#End Region

#Region " Form Proceedings "

    Private Sub frmMain_Resize(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim pntLocation As Point

        ' When minimized, the form is hidden. NotifyIcon_MouseDoubleClick shows and activates it again.
        Select Case Me.WindowState = FormWindowState.Minimized
            Case True
                Me.Hide()
            Case False
                ' Each control is placed from the bottom of TabControl so it follows a resize. For
                ' example, a TabControl height of 500 and a label height of 13 give y = 500 - 13 - 38
                ' = 449.
                pntLocation = New Point(3, TabControl.Height - lblSavePath.Height - 38)
                lblSavePath.Location = pntLocation

                pntLocation = New Point(76, TabControl.Height - txtSavePath.Height - 34)
                txtSavePath.Location = pntLocation

                pntLocation = New Point(496, TabControl.Height - cmdBrowse.Height - 32)
                cmdBrowse.Location = pntLocation

                pntLocation = New Point(578, TabControl.Height - cmdOpen.Height - 32)
                cmdOpen.Location = pntLocation

                pntLocation = New Point(3, TabControl.Height - SearchPanel.Height - 63)
                SearchPanel.Location = pntLocation

                pntLocation = New Point(3, TabControl.Height - lblYouTubeURL.Height - 38)
                lblYouTubeURL.Location = pntLocation

                pntLocation = New Point(97, TabControl.Height - txtBatch.Height - 35)
                txtBatch.Location = pntLocation

                pntLocation = New Point(569, TabControl.Height - cmdLoadList.Height - 32)
                cmdLoadList.Location = pntLocation

                ' This link is positioned from the form height, not from TabControl.
                pntLocation = New Point(476, Me.Height - 51)
                lblHyperlink.Location = pntLocation
        End Select
    End Sub

    ''' <summary>
    ''' Reverses the hiding done in frmMain_Resize and sets the state back to Normal, so the window
    ''' does not reappear minimized.
    ''' </summary>
    Private Sub NotifyIcon_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Me.Show()
        Me.WindowState = FormWindowState.Normal
        Me.Activate()
        Me.Focus()
    End Sub

    ''' <summary>
    ''' Converts the screen cursor position to list coordinates to find the row under the pointer. A
    ''' double-click on empty space finds no row and changes nothing.
    ''' </summary>
    Private Sub lvwSuggestions_MouseDoubleClick(ByVal sender As Object, ByVal e As MouseEventArgs)

        If IsLoadingRelated = True Then Exit Sub

        Dim pntLvClick As Point = lvwSuggestions.PointToClient(Cursor.Position)
        If Not IsNothing(pntLvClick) Then
            Dim lvItem As ListViewItem = lvwSuggestions.GetItemAt(pntLvClick.X, pntLvClick.Y)
            If Not IsNothing(lvItem) Then
                txtYouTube.Text = CStr(lvItem.Tag)
                TabControl.SelectedTab = TYouTube
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same lookup as the suggestions handler, but with no loading check, and it then focuses SF.
    ''' </summary>
    Private Sub lvwSearch_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim pntLvClick As Point = lvwSearch.PointToClient(Cursor.Position)
        If Not IsNothing(pntLvClick) Then
            Dim lvItem As ListViewItem = lvwSearch.GetItemAt(pntLvClick.X, pntLvClick.Y)
            If Not IsNothing(lvItem) Then
                txtYouTube.Text = CStr(lvItem.Tag)
                TabControl.SelectedTab = TYouTube
                SF.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same as the search list handler, but reads rows from lvwHistory.
    ''' </summary>
    Private Sub lvwHistory_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim pntLvClick As Point = lvwHistory.PointToClient(Cursor.Position)
        If Not IsNothing(pntLvClick) Then
            Dim lvItem As ListViewItem = lvwHistory.GetItemAt(pntLvClick.X, pntLvClick.Y)
            If Not IsNothing(lvItem) Then
                txtYouTube.Text = CStr(lvItem.Tag)
                TabControl.SelectedTab = TYouTube
                SF.Focus()
            End If
        End If
    End Sub

#End Region

#Region " Directory Browser "

    Private Sub cmdBrowse_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        OpenDirBrowser()
    End Sub

    ''' <summary>
    ''' Returns True only when the chosen folder exists and has been stored. Cancelling or choosing
    ''' a missing folder returns False, and cmdBrowse_Click ignores the result.
    ''' </summary>
    Private Function OpenDirBrowser() As Boolean

        Dim fbdBrowseSavePath As FolderBrowserDialog = dlgFolderBrowser

        fbdBrowseSavePath.Description = My.Resources.resSelectDVDsDir
        fbdBrowseSavePath.ShowNewFolderButton = True


        If fbdBrowseSavePath.ShowDialog() = Windows.Forms.DialogResult.OK Then

            Dim pstrSelPath As String = fbdBrowseSavePath.SelectedPath

            If DirExists(pstrSelPath) Then

                ' Ensures the stored path always ends with a backslash.
                If pstrSelPath.Substring(Len(pstrSelPath) - 1, 1) <> "\" Then
                    pstrSelPath = pstrSelPath & "\"
                End If

                txtSavePath.Text = pstrSelPath
                My.Settings.SavePath = pstrSelPath
                ' Refreshes the free-space status for the drive holding the new path.
                Dim drvSavePath As DriveInfo = New DriveInfo(pstrSelPath)

                StatusDiskSize.Text = My.Resources.resDirFreeSpc & FormatSize(drvSavePath.AvailableFreeSpace)

                Return True
            Else
                MessageBox.Show(My.Resources.resCantFindDir, My.Resources.resExclamation, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If

        Else
            fbdBrowseSavePath = Nothing

        End If

        Return False
    End Function

#End Region

#Region " Start Dir Processes "

    Private Sub cmdOpen_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Quotes keep paths with spaces as one argument. A trailing backslash is doubled because,
        ' under the usual Windows argument rules, a single backslash before the closing quote
        ' would escape that quote.
        Process.Start(My.Resources.resDirProcess, """" & txtSavePath.Text & If(txtSavePath.Text.EndsWith("\"), "\", "") & """")

    End Sub

    Private Sub picVideo_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim strUrl As String = txtYouTube.Text
        ' The URL is opened only when a preview image is loaded and the text starts with the URL
        ' prefix resource.
        If Not (picVideo.Image Is Nothing) And strUrl.StartsWith(My.Resources.resUrlPrefix) Then
            Process.Start(txtYouTube.Text)
        End If

    End Sub

#End Region

End Class
End Namespace
