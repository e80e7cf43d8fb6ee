' Shows the related videos of a watch page as large thumbnails. GrabRelated clears the list and
' its three Collections, then scans the page for related items. It stores each item's title,
' thumbnail address and watch link under a shared key "EntryN". SetAllThumbs starts one
' asynchronous download per thumbnail and passes that key along; DownReady decodes each image, and
' AddVpic adds it with its title and keeps the watch link in Tag. Items therefore appear in the
' order the downloads finish, not in page order, and IsLoadingRelated stays set until every
' thumbnail is in or something fails.
Option Explicit On

Imports System.Net
Imports System.IO
Imports [Shared]

Namespace YouTubeHDTransfer
    Public NotInheritable Class ListviewSuggestions : Inherits ListView
        ''' <summary>
        ''' Thumbnails are 120 by 90 pixels; an item's image index is its position in this list.
        ''' </summary>
        Private Li As ImageList = New ImageList
        Private Delegate Sub ThumbnailCallback(ByVal strKey As String, ByVal img As System.Drawing.Image)
        ''' <summary>
        ''' Title, watch link and thumbnail address of each entry are all keyed "Entry1", "Entry2"
        ''' and so on; Collection indexes start at 1.
        ''' </summary>
        Private titles As Collection = New Collection
        Private watchLinks As Collection = New Collection
        Private pictureUrls As Collection = New Collection

        Public Sub New()
            SetStyle(ControlStyles.OptimizedDoubleBuffer, True)
            SetStyle(ControlStyles.AllPaintingInWmPaint, True)
            View = View.LargeIcon
            Li.ColorDepth = ColorDepth.Depth32Bit
            Li.ImageSize = New Size(120, 90)
            LargeImageList = Li
        End Sub
        Public Sub GrabRelated(ByVal strText As String)
            Const cstrLookFor As String = "<div id=" & ControlChars.Quote & "watch-other-vids" & ControlChars.Quote
            Const cstrLookFor2 As String = "<li class=" & ControlChars.Quote & "video-list-item related-list-item show-video-time"
            Dim strVideoTitle As String = ""
            Dim strNewVideo As String = ""
            Dim pictureUrl As String = ""
            Dim strLink As String = ""
            Dim first As Integer = 0
            Dim last As Integer = 0
            Dim total As Integer = 0
            Try
                ' Stays set until the last thumbnail is added, or a download or an add fails, or
                ' there is no entry.
                IsLoadingRelated = True
                ' Errors while clearing are ignored, so the scan runs anyway.
                Li.Images.Clear()
                Me.Items.Clear()
                titles.Clear()
                watchLinks.Clear()
                pictureUrls.Clear()
            Catch ex As Exception
            End Try
            Try
                ' Each pass reads one item, from just after its marker to its "</li>", and the next
                ' pass searches on from there, so the scan only moves forward through the page. It
                ' stops when either is missing.
                While True
                    ' last starts at 0, so the first search begins at index 1. For example, a
                    ' marker at 100 and "</li>" at 400 give the text between them, and the next
                    ' search starts at 401.
                    first = strText.IndexOf(cstrLookFor2, last + 1)
                    last = strText.IndexOf("</li>", first + 1)
                    If first = -1 Or last = -1 Then Exit While
                    strVideoTitle = strText.Substring(first + cstrLookFor2.Length, last - first - cstrLookFor2.Length)
                    ' A piece that holds another "<li class=" is skipped.
                    If Not strVideoTitle.Contains("<li class=") Then
                        strNewVideo = GetTitleforBroadcaster(strVideoTitle)
                        pictureUrl = GetPictureforBroadcaster(strVideoTitle)
                        strLink = GetWatchLink(strVideoTitle)
                        ' Only entries with all three values are stored, so total numbers them 1,
                        ' 2, 3 without gaps. This keeps each key "EntryN" at index N, where
                        ' SetAllThumbs looks for it.
                        If Not (strNewVideo = String.Empty) And Not (pictureUrl = String.Empty) And Not (strLink = String.Empty) Then
                            total += 1
                            ' The three values are stored under the same key.
                            titles.Add(strNewVideo, "Entry" & total.ToString(), Nothing, Nothing)
                            pictureUrls.Add(pictureUrl, "Entry" & total.ToString(), Nothing, Nothing)
                            watchLinks.Add(strLink, "Entry" & total.ToString(), Nothing, Nothing)
                        End If
                    End If
                End While
            Catch ex As Exception
            End Try
            ' Copy the remaining pictures to the image objects and render them on the screen.
            SetAllThumbs()
        End Sub
        Private Sub SetAllThumbs()
            Dim first As Integer = 1
            ' With no entry there is nothing to load.
            If pictureUrls.Count = 0 Then IsLoadingRelated = False
            ' Runs from 1 to Count, matching the 1-based Collection indexes.
            For i As Integer = first To pictureUrls.Count
                Try
                    Dim Wc As WebClient = New WebClient
                    AddHandler Wc.DownloadDataCompleted, AddressOf DownReady
                    If Options.UseProxy = True Then
                        Dim alddres As WebProxy = New WebProxy(Options.ProxyHost & ":" & Options.ProxyPort)
                        If Options.UseProxyCredentials = True Then
                            alddres.Credentials = New NetworkCredential(Options.ProxyUser, DecryptString(Options.ProxyPassword, ""))
                        End If
                        Wc.Proxy = alddres
                    End If
                    ' The key rides along as UserState, so each finished download can be matched
                    ' to its title and link whatever order the downloads end in.
                    Wc.DownloadDataAsync(New Uri(CStr(pictureUrls(i))), "Entry" & i.ToString())
                Catch ex As Exception
                    ' A download that fails to start clears the flag and is reported; the loop
                    ' goes on with the rest.
                    IsLoadingRelated = False
                    MessageBox.Show(ex.Message)
                End Try
            Next
        End Sub

        Private Sub DownReady(ByVal sender As Object, ByVal e As DownloadDataCompletedEventArgs)
            Dim data As MemoryStream
            Dim img As Image
            Try
                Dim objWC As WebClient = CType(sender, WebClient)
                ' Each client is unhooked and disposed once its one download has ended.
                RemoveHandler objWC.DownloadDataCompleted, AddressOf DownReady
                objWC.Dispose()
                ' Reading e.Result throws when the download failed, which lands in the catch and
                ' clears the flag.
                data = New MemoryStream(e.Result)
                Try
                    data.Position = 0
                    ' A copy, as a bitmap read from a stream needs the stream for as long as it lives.
                    img = New Bitmap(New Bitmap(data))
                Finally
                    If IsNothing(data) = False Then data.Dispose()
                End Try
                ' The key given to DownloadDataAsync comes back as UserState.
                Me.AddVpic(DirectCast(e.UserState, String), img)
            Catch ex As Exception
                IsLoadingRelated = False
                WriteToStatusTimer("Related thumbnail has been disposed : " & ex.Message, ImageStatus, False)
                Exit Sub
            End Try
        End Sub
        Private Sub AddVpic(ByVal strKey As String, ByVal img As System.Drawing.Image)
            ' This is a helper function used for adding new images to the ImageList of the receiving ListView.
            ' This method is called on the GUI thread of the control so the items can be added safely.

            Try
                Li.Images.Add(strKey, img)
                ' The image just added is the last one, so Count - 1 is its index; the title and
                ' the link are fetched by the same key.
                Dim objItem As ListViewItem = Items.Add(CStr(titles(strKey)), Li.Images.Count - 1)
                objItem.Tag = watchLinks(strKey)
                ' When as many images as addresses are in, every thumbnail has arrived and loading
                ' ends. A failed thumbnail keeps the counts apart, but its failure path has
                ' already cleared the flag.
                If Li.Images.Count = pictureUrls.Count Then
                    IsLoadingRelated = False
                End If
            Catch ex As Exception
                IsLoadingRelated = False
                WriteToStatusTimer("Related thumbnail has been disposed : " & ex.Message, ImageStatus, False)
                Exit Sub
            End Try
        End Sub
        ''' <summary>
        ''' The text after the title-class marker up to a quote, HTML-decoded; a missing value is
        ''' logged and gives an empty string.
        ''' </summary>
        Private Function GetTitleforBroadcaster(ByVal msend As String) As String
            Dim strReturn As String
            Dim test As String
            Try
                Dim s1 As String = " class=" & ControlChars.Quote & "title" & ControlChars.Quote & " title="
                Dim s2 As String = ControlChars.Quote
                Dim i As Integer = 0

                test = DecodeHtml(GetBetween(msend, s1, s2, i))
                If test = String.Empty Then
                    WriteToStatusTimer("Can't find the title.", ImageStatus, False)
                    Return String.Empty
                Else
                    strReturn = test
                End If
            Catch ex As Exception
                Return String.Empty
            End Try
            Return strReturn
        End Function
        ''' <summary>
        ''' The thumbnail address between the quoted src and alt attributes, or an empty string
        ''' after a status message when it is missing.
        ''' </summary>
        Private Function GetPictureforBroadcaster(ByVal msend As String) As String
            Dim strReturn As String
            Dim test As String
            Try
                Dim s1 As String = "src="
                Dim s2 As String = " alt="
                Dim s3 As String = ControlChars.Quote
                Dim i As Integer = 0

                ' The address between 'src="' and '" alt='.
                test = GetBetween(msend, s1 & s3, s3 & s2, i)

                If test = String.Empty Then
                    WriteToStatusTimer("Can't find the 'videosrc', trying again.", ImageStatus, False)
                    Return String.Empty
                Else
                    strReturn = test
                End If
            Catch ex As Exception
                Return String.Empty
            End Try
            Return strReturn
        End Function
        ''' <summary>
        ''' Builds an absolute watch link by putting the site address and "/watch?v=" before the id;
        ''' unlike the title, the id is not HTML-decoded.
        ''' </summary>
        Private Function GetWatchLink(ByVal msend As String) As String
            Dim strReturn As String
            Dim test As String
            Try
                Dim s1 As String = "/watch?v="
                Dim s2 As String = ControlChars.Quote
                Dim i As Integer = 0

                test = GetBetween(msend, s1, s2, i)
                If test = String.Empty Then
                    WriteToStatusTimer("Can't find the 'relatedlink', trying again.", ImageStatus, False)
                    Return String.Empty
                Else
                    strReturn = "http://youtube.com" & s1 & test
                End If
            Catch ex As Exception
                Return String.Empty
            End Try
            Return strReturn
        End Function

    End Class

End Namespace
