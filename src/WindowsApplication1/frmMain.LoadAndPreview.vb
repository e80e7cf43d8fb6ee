' Sets up the main form when it loads and handles the preview, stop and paste buttons. The load
' handler fills the title and status text with the product version and builds the tab icon list.
' It also sets up the 120x90 thumbnail list for the history list, loads history and migrates
' settings when flagged. Finally it restores the window size and shows the save folder with its
' free space. cmdPreview and cmdRemove both drive the SF player and switch cmdRemove on and off,
' and the paste button copies clipboard text into txtYouTube only when that text passes a length
' and prefix check.
Imports System.IO
Imports System.Net

Namespace WindowsApplication1
Partial Public NotInheritable Class frmMain
    Inherits Form

#Region "Private Functions"

    Private Sub frmMain_Load(sender As Object, e As System.EventArgs)
        With Me
            .lblTitle.Text = GetString(12084) & Application.ProductVersion & GetString(1580)
            .StatusVersion.Text = GetString(1561) & Application.ProductVersion & GetString(12127)
            WriteLog(GetString(12142) & Application.ProductVersion & GetString(1580), Color.Black, False)
            ' UpdateRealTime is read here and read again after a settings upgrade, so it holds the
            ' migrated value whenever an upgrade runs.
            UpdateRealTime = My.Settings.UpdateRealTime

            .imgTabs.ColorDepth = _
                System.Windows.Forms.ColorDepth.Depth32Bit
            .imgTabs.ImageSize = New Size(16, 16)

            .imgTabs.Images.Add(GetString(12205), My.Resources.TabYouTube)
            .imgTabs.Images.Add(GetString(12226), My.Resources.TabPreview)
            .imgTabs.Images.Add(GetString(12247), My.Resources.TabSearch)
            .imgTabs.Images.Add(GetString(12266), My.Resources.TabHistory)
            .imgTabs.Images.Add(GetString(12287), My.Resources.TabBatch)
            .imgTabs.Images.Add(GetString(12304), My.Resources.TabLog)

            ' These keys must match those added to imgTabs above, and the page order 0 to
            ' 5 must match the tab layout.
            .TabControl.TabPages(0).ImageKey = GetString(12205)
            .TabControl.TabPages(1).ImageKey = GetString(12226)
            .TabControl.TabPages(2).ImageKey = GetString(12247)
            .TabControl.TabPages(3).ImageKey = GetString(12266)
            .TabControl.TabPages(4).ImageKey = GetString(12287)
            .TabControl.TabPages(5).ImageKey = GetString(12304)

            ' Depth and size are set before LoadHistory fills the list, because changing ImageSize
            ' on an ImageList that already holds images discards them.
            ThumbnailImages.ColorDepth = Windows.Forms.ColorDepth.Depth32Bit
            ThumbnailImages.ImageSize = New Size(120, 90)
            .lvwHistory.SmallImageList = ThumbnailImages

            LoadHistory()


            ' Upgrade copies values from the earlier settings store, and clearing the flag keeps
            ' this from running on later loads.
            If My.Settings.UpdateRequired = True Then
                My.Settings.Upgrade()
                My.Settings.UpdateRequired = False
                UpdateRealTime = My.Settings.UpdateRealTime
            End If

            ' Any failure applying the saved FormSize is swallowed, and the form keeps its current
            ' size.
            Try
                .Size = My.Settings.FormSize
            Catch ex As Exception
            End Try

            ' Raises the per-host limit on concurrent connections for ServicePoint-based requests
            ' in this process.
            ServicePointManager.DefaultConnectionLimit = 25

            Dim OutputPath As String = My.Settings.SavePath
            ' The GetString(12317) suffix is added only to a non-empty path that lacks it. An
            ' empty path stays empty and fails Directory.Exists below.
            If Len(OutputPath) > 0 Then
                If OutputPath.Substring(OutputPath.Length - 1, 1) <> GetString(12317) Then
                    OutputPath = OutputPath & GetString(12317)
                End If
            End If
            ' The path is shown only when both checks pass; otherwise txtSavePath and
            ' StatusDiskSize keep their previous text.
            If Directory.Exists(OutputPath) Then
                If DirExists(OutputPath) = True Then

                    .txtSavePath.Text = OutputPath
                    ' DriveInfo takes the root of this path, so the free space shown is that of
                    ' the drive holding the folder.
                    Dim DrivePath As DriveInfo = New DriveInfo(OutputPath)
                    .StatusDiskSize.Text = GetString(310) & FormatSize(DrivePath.TotalFreeSpace)

                End If
            End If
        End With
    End Sub

#End Region

#Region "Menus"
    ''' <summary>
    ''' Plays the current video in the preview player
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmdPreview_Click(sender As Object, e As System.EventArgs)
        WriteLog(GetString(12320) & CurrentVideo.Title, Color.Black, False)
        ' Loads the GetString(12339) string plus the current video's ID into layer 0, the same
        ' layer cmdRemove_Click reloads to stop playback.
        SF.LoadMovie(0, GetString(12339) & CurrentVideo.VideoID)
        TabControl.SelectedTab = TPreview
        cmdRemove.Enabled = True
    End Sub
    ''' <summary>
    ''' Stops the preview player
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmdRemove_Click(sender As Object, e As System.EventArgs)
        WriteLog(GetString(12390), Color.Black, False)
        cmdRemove.Enabled = False
        SF.LoadMovie(0, GetString(12423))
    End Sub
    ''' <summary>
    ''' Handle's pasting a video URL
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmdClipboard_Click(sender As Object, e As System.EventArgs)
        Dim ClipboardData As IDataObject = Clipboard.GetDataObject
        Dim ClipboardText As String
        With ClipboardData
            If .GetDataPresent(DataFormats.Text) Then

                ClipboardText = Trim(CStr(.GetData(DataFormats.Text)))
                ' The 42-character minimum rejects short text and also guarantees the 31-character
                ' Substring below cannot go past the end of the string.
                If Len(ClipboardText) >= 42 Then
                    If ClipboardText.Substring(0, 31) = GetString(2834) Then

                        txtYouTube.Text = ClipboardText
                    Else

                        ' The no-text, too-short and wrong-prefix cases all show this same message
                        ' and leave txtYouTube unchanged.
                        MessageBox.Show( _
                            GetString(12426), _
                            GetString(12521), _
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Exclamation)

                    End If
                Else
                    MessageBox.Show( _
                        GetString(12426), _
                        GetString(12521), _
                        MessageBoxButtons.OK, _
                        MessageBoxIcon.Exclamation)

                End If
            Else

                MessageBox.Show( _
                    GetString(12426), _
                    GetString(12521), _
                    MessageBoxButtons.OK, _
                    MessageBoxIcon.Exclamation)

            End If
        End With
    End Sub

#End Region

End Class
End Namespace
