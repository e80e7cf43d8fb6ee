' A large-icon list view that shows related videos as thumbnails. GrabRelated clears the previous
' results, cuts each video block out of the page text and stores a query string, a thumbnail URL
' and a video URL for it in three collections under one shared key, "Key1", "Key2" and so on.
' DownloadImages then starts one asynchronous download per thumbnail and passes the key along.
' DownloadCompleted turns the bytes into a bitmap, and AddImageToListView adds it as an item whose
' text is the query and whose tag is the video URL. Items appear in the order downloads finish,
' which need not match page order. IsLoadingRelated is set at the start and cleared once every
' thumbnail is in, or on any error.
Imports System.Net
Imports System.IO
Imports System.Text.Encoding
Imports System.Drawing

Namespace WindowsApplication1
Public NotInheritable Class ListviewSuggestions
    Inherits ListView

    ''' <summary>
    ''' Holds the 120x90 thumbnails, each stored under the same "KeyN" string as its entries in the
    ''' three collections.
    ''' </summary>
    Private m_ImageList As New ImageList

    ''' <summary>
    ''' Thumbnail URLs in page order. DownloadImages reads them by 1-based position, which matches
    ''' the key number because keys are added in counter order.
    ''' </summary>
    Private m_KeysCollection As New Collection

    ''' <summary>
    ''' Video URLs, later shown as each item's first subitem and kept as its tag.
    ''' </summary>
    Private m_UrlKeysCollection As New Collection

    ''' <summary>
    ''' Query strings, used as the item text.
    ''' </summary>
    Private m_QueryUrlKeysCollection As New Collection

    Private Delegate Sub AddToList(ByVal strKey As String, ByVal img As Image)

    Public Sub New()

        ' Double buffering, with all painting done in WM_PAINT, reduces flicker as thumbnails
        ' arrive one at a time.
        MyBase.SetStyle(ControlStyles.OptimizedDoubleBuffer, True)

        MyBase.SetStyle(ControlStyles.AllPaintingInWmPaint, True)

        MyBase.View = Windows.Forms.View.LargeIcon

        With Me.m_ImageList
            .ColorDepth = ColorDepth.Depth32Bit
            .ImageSize = New Size(120, 90)
        End With

        MyBase.LargeImageList = Me.m_ImageList

    End Sub

    Public Sub GrabRelated(ByVal strText As String)

        Dim strVideoTitle As String = ""

        Dim intVideoTitleStartIndex As Integer = 0

        Dim intVideoTitleEndIndex As Integer = 0

        Dim intVideoCounter As Integer = 0

        Try

            ' Marks loading as in progress; it is cleared once every image is added, or when
            ' downloading or adding one fails.
            IsLoadingRelated = True

            Me.m_ImageList.Images.Clear()

            MyBase.Items.Clear()

            ' Clearing all three collections is needed because a second call reuses keys from
            ' "Key1" on, and Collection.Add throws on a duplicate key.
            Me.m_KeysCollection.Clear()

            Me.m_UrlKeysCollection.Clear()

            Me.m_QueryUrlKeysCollection.Clear()

        Catch ex As Exception

            MessageBox.Show(ex.ToString)

        End Try

        Try

            Do
                ' Each search starts just past the previous end marker, so blocks are found in
                ' order without overlap. For example, a start marker at 100 and an end marker at
                ' 340 give the text from 100 to 339, start marker included, and the next search
                ' begins at 341.
                intVideoTitleStartIndex = strText.IndexOf("videoTitle.value = &quot;", (intVideoTitleEndIndex + 1))

                intVideoTitleEndIndex = strText.IndexOf("&quot; , videoSizes", (intVideoTitleStartIndex + 1))

                If intVideoTitleStartIndex = -1 Or intVideoTitleEndIndex = -1 Then

                    Exit Do
                End If

                strVideoTitle = strText.Substring(intVideoTitleStartIndex, intVideoTitleEndIndex - intVideoTitleStartIndex)

                intVideoCounter += 1

                ' One counter-built key ties a block's three values together; the third block is
                ' stored as "Key3" in each collection.
                Me.m_QueryUrlKeysCollection.Add(Me.GetRelatedSearchQuery(strVideoTitle), "Key" & intVideoCounter.ToString, Nothing, Nothing)

                Me.m_KeysCollection.Add(Me.GetImageUrl(strVideoTitle), "Key" & intVideoCounter.ToString, Nothing, Nothing)

                Me.m_UrlKeysCollection.Add(Me.GetVideoUrl(strVideoTitle), "Key" & intVideoCounter.ToString, Nothing, Nothing)

            Loop

        Catch ex As Exception

            MessageBox.Show(ex.ToString)

        End Try

        ' Runs even if parsing stopped on an exception, so downloads start for whatever was
        ' collected.
        Me.DownloadImages()

    End Sub

    Private Sub DownloadImages()

        Dim intIndex As Integer = 1

        Dim intIndex1, intIndex2 As Integer

        intIndex2 = Me.m_KeysCollection.Count

        ' With no entry there is nothing to load.
        If intIndex2 = 0 Then IsLoadingRelated = False

        intIndex1 = intIndex

        Do While intIndex1 <= intIndex2

            Try

                ' A separate WebClient per image lets downloads run at once; DownloadCompleted
                ' disposes each one.
                Dim wc As WebClient = New WebClient

                AddHandler wc.DownloadDataCompleted, AddressOf DownloadCompleted

                If My.Settings.EnableProxy Then

                    Dim wcProxy As WebProxy

                    wcProxy = New WebProxy(My.Settings.ProxyAddress & ":" & My.Settings.ProxyPort)

                    If My.Settings.ProxyRequiresLogin Then

                        wcProxy.Credentials = New NetworkCredential(My.Settings.ProxyUsername, AESDecrypt(My.Settings.ProxyPassword, PasswordKey))

                    End If

                    wc.Proxy = wcProxy

                End If

                ' The key passed as user state lets DownloadCompleted find the matching query and
                ' video URL. An empty URL from GetImageUrl makes the Uri constructor throw, which
                ' is caught below.
                wc.DownloadDataAsync(New Uri(CStr(Me.m_KeysCollection(intIndex1))), "Key" & intIndex1.ToString)

            Catch ex As Exception

                IsLoadingRelated = False

                MessageBox.Show(ex.ToString)

            End Try

            intIndex1 += 1

        Loop

    End Sub

    Private Sub DownloadCompleted(ByVal sender As Object, ByVal e As System.Net.DownloadDataCompletedEventArgs)

        Try

            Dim wc As WebClient = DirectCast(sender, WebClient)

            RemoveHandler wc.DownloadDataCompleted, AddressOf DownloadCompleted

            wc.Dispose()

            Dim img As Image

            ' e.Result throws if the download failed, which sends control to the catch that clears
            ' the loading flag.
            Using ms As MemoryStream = New MemoryStream(e.Result)

                ms.Position = 0

                ' A copy, as an image read from a stream needs the stream for as long as it lives.
                img = New Bitmap(Image.FromStream(ms))

            End Using

            Me.AddImageToListView(DirectCast(e.UserState, String), img)

        Catch ex As Exception

            IsLoadingRelated = False

            CustomMessageBox(": **2837**" & ex.ToString, AppName, False)

        End Try

    End Sub

    Private Sub AddImageToListView(ByVal strKey As String, ByVal img As Image)

        Try

            Me.m_ImageList.Images.Add(strKey, img)

            ' Count - 1 is the index of the image just added. The item text is looked up by the
            ' same key in the query collection.
            Dim lvItm As ListViewItem = MyBase.Items.Add(CStr(Me.m_QueryUrlKeysCollection.Item(strKey)), (Me.m_ImageList.Images.Count) - 1)

            lvItm.SubItems.Add(CStr(Me.m_UrlKeysCollection.Item(strKey)))

            lvItm.Tag = lvItm.SubItems(1).Text

            ' Loading ends only when every key has an image. If one fails, the count never reaches
            ' the total, so the catch paths clear the flag instead.
            If Me.m_ImageList.Images.Count = Me.m_KeysCollection.Count Then

                IsLoadingRelated = False

            End If
        Catch ex As Exception

            IsLoadingRelated = False

            CustomMessageBox(": **2888**" & ex.ToString, AppName, False)

        End Try

    End Sub

    Private Function GetImageUrl(ByVal strText As String) As String

        Try

            Dim strBase As String = "http://i.ytimg.com/vi/"

            ' The parsed part is appended to the fixed thumbnail host. An empty result is reported
            ' and an empty string is returned.
            Dim strResult As String = GetSplitString(strText, strBase, ImageParser, 0)

            If strResult = String.Empty Then

                CustomMessageBox(": **2926**: Unable to parse the image url..", AppName, False)

                Return String.Empty

            End If

            Return strBase & strResult

        Catch e As Exception

            Return String.Empty

        End Try

    End Function

    Private Function GetRelatedSearchQuery(ByVal strText As String) As String

        Try

            Dim strVideoQuery As String = "<span dir=""ltr"">"
            Dim strEndVideoQuery As String = "</span>"

            ' HTML entities in the matched span are decoded before the text is used as an item
            ' label.
            Dim strResult As String = HtmlDecode(GetSplitString(strText, strVideoQuery, strEndVideoQuery, 0))

            If strResult = String.Empty Then

                CustomMessageBox(": **2950**: Unable to parse the video query from the page title..", AppName, False)

                Return String.Empty

            End If

            Return strResult

        Catch e As Exception

            Return String.Empty

        End Try

    End Function

    Private Function GetVideoUrl(ByVal strText As String) As String

        Try

            Dim strVideoUrl As String = "href=""http://www.youtube.com/watch?v="

            Dim strEndVideoUrl As String = """"

            Dim strResult As String = GetSplitString(strText, strVideoUrl, strEndVideoUrl, 0)

            If strResult = String.Empty Then

                CustomMessageBox(": **2974**: Unable to parse the video url from the page title..", AppName, False)

                Return String.Empty

            End If

            ' The parsed video id is joined to the resource prefix, not to the matched link text.
            Return My.Resources.resUrlPrefix & strResult

        Catch e As Exception

            Return String.Empty

        End Try

    End Function

End Class
End Namespace
