Imports System.Net
Imports System.IO
Imports System.Text

Namespace WindowsApplication1
    Public NotInheritable Class ListviewSearch
        Inherits ListView

        ' Declare some member variables
        Dim iInsertInto As Integer
        Dim imageListLarge As ImageList
        Dim colComments As Collection
        Dim colLinks As Collection
        Dim colThumbnails As Collection
        Dim bFirstPage As Boolean
        Dim iCount As Integer

        ' The constructor
        Sub New()

            ' Create the image list
            imageListLarge = New ImageList

            ' Set the values in our collections to append new values
            colComments = New Microsoft.VisualBasic.Collection
            colLinks = New Microsoft.VisualBasic.Collection
            colThumbnails = New Microsoft.VisualBasic.Collection

            ' Set the listview modes
            Me.SetStyle(ControlStyles.OptimizedDoubleBuffer, True)
            Me.SetStyle(ControlStyles.AllPaintingInWmPaint, True)

            ' Set the view to details
            Me.View = View.Details

            ' Add some columns
            Me.Columns.Add("Thumbnail", 124)
            Me.Columns.Add("Description", 503)

            ' Setup the image lists
            imageListLarge.ColorDepth = ColorDepth.Depth32Bit
            imageListLarge.ImageSize = New Size(120, 90)

            ' Details view draws row images from SmallImageList, so the 120x90 list is assigned
            ' there.
            Me.SmallImageList = imageListLarge

        End Sub

        ' When we do a search begin the search proc
        Public Sub DoSearch(ByVal strURL As String)

            ' Clear the current list
            imageListLarge.Images.Clear()
            Me.Items.Clear()

            ' Set up the collections
            colComments.Clear()
            colLinks.Clear()
            colThumbnails.Clear()

            ' Temporary code until I allow for multiple pages
            bFirstPage = True
            ' Keys restart at "1" because the collections were just cleared.
            iCount = 0

            Dim i As Integer = 1

            Do

                ' Create a new instance of WebClient
                Dim client As WebClient = New WebClient()
                ' Every request gets its own WebClient but shares one completion handler, which
                ' merges all replies into the same collections.
                AddHandler client.DownloadStringCompleted, AddressOf client_DownloadStringCompleted

                ' Proxy Support
                If My.Settings.EnableProxy Then
                    Dim PROXY As New WebProxy(My.Settings.ProxyAddress & ":" & My.Settings.ProxyPort)
                    If My.Settings.ProxyRequiresLogin Then
                        PROXY.Credentials = New NetworkCredential(My.Settings.ProxyUsername, AESDecrypt(My.Settings.ProxyPassword, PasswordKey))
                    End If
                    client.Proxy = PROXY
                End If

                ' Set the encoding
                client.Encoding = Encoding.UTF8

                ' Request 2 pages of search results
                client.DownloadStringAsync(New Uri(strURL & "&page=" & i.ToString()))

                WriteLog("" & strURL & "&page=" & i.ToString(), Color.Black, False)

                i = i + 1
                If i > 2 Then Exit Do
            Loop

        End Sub

        Public Sub GetMostViewed()

            ' Clear the current list
            imageListLarge.Images.Clear()
            Me.Items.Clear()

            ' Set up the collections
            colComments.Clear()
            colLinks.Clear()
            colThumbnails.Clear()

            ' Temporary code until I allow for multiple pages
            bFirstPage = False
            iCount = 0

            ' Create a new instance of WebClient
            Dim client As WebClient = New WebClient()
            AddHandler client.DownloadStringCompleted, AddressOf client_DownloadStringCompleted

            ' Proxy Support
            If My.Settings.EnableProxy Then
                Dim PROXY As New WebProxy(My.Settings.ProxyAddress & ":" & My.Settings.ProxyPort)
                If My.Settings.ProxyRequiresLogin Then
                    PROXY.Credentials = New NetworkCredential(My.Settings.ProxyUsername, AESDecrypt(My.Settings.ProxyPassword, PasswordKey))
                End If
                client.Proxy = PROXY
            End If

            ' Set the encoding
            client.Encoding = Encoding.UTF8
            client.DownloadStringAsync(New Uri("http://www.youtube.com/most_viewed?o=U"))

        End Sub

        ' This event fires when the search is complete and we recieve the search results
        Private Sub client_DownloadStringCompleted(ByVal sender As Object, ByVal e As System.Net.DownloadStringCompletedEventArgs)

            ' Declare some varables
            Dim strContent As String
            Dim strSearch As String = ""
            Dim strLoopToken As Integer = 0
            Dim i As Integer = 0

            If e.Error IsNot Nothing Then
                ' A failed reply still counts in the toggle, as below, so that when it is the
                ' last one the other page's results are shown.
                WriteLog("No internet connection available!" & e.Error.Message.ToString(), Color.Red, False)
                bFirstPage = Not bFirstPage
                If bFirstPage = True And colThumbnails.Count > 0 Then DownloadThumbnails()
                Exit Sub
            End If

            ' Get our results
            strContent = e.Result

            ' Set the status message
            frmMain.Text = "Filtering Response"

            Try

                ' Loop for all occurances of a link
                Do

                    ' Each search starts past the previous end marker, so every entry is scanned
                    ' once; a missing start or end marker ends the loop.
                    strLoopToken = strContent.IndexOf("<div class=mvi>", i + 1)
                    i = strContent.IndexOf("View videos by <a href=""/videos?b=", strLoopToken + 1)

                    ' Just checking
                    If strLoopToken = -1 Or i = -1 Then
                        Exit Do
                    End If

                    ' If we are still here, get what we want from the page
                    strSearch = strContent.Substring(strLoopToken, i - strLoopToken)

                    ' Just a sanity check.
                    If strSearch.Contains("<div class=mvi>") = False Then
                        Continue Do
                    End If

                    If strSearch.Contains("<span class=rating") = False Then
                        Continue Do
                    End If

                    If strSearch.Contains("<div class=mvc>") = False Then
                        Continue Do
                    End If

                    ' iCount is not reset between the two page replies, so keys keep rising and
                    ' stay unique across pages; a duplicate key would make Collection.Add throw.
                    iCount = iCount + 1

                    colComments.Add(GetViews(strSearch), "" & iCount.ToString())
                    colThumbnails.Add(GetThumbnailUrl(strSearch), "" & iCount.ToString())
                    colLinks.Add(GetURL(strSearch), "" & iCount.ToString())

                Loop

            Catch ex As Exception

                ' An exception stops parsing this page only; the toggle below still runs.
                MessageBox.Show(ex.Message)

            End Try

            ' DoSearch starts this at True and sends two requests, so the first reply flips it to
            ' False and only the second, flipping it back to True, reaches the thumbnail step.
            ' GetMostViewed starts at False with one request, so its single reply proceeds at
            ' once.
            If bFirstPage = True Then
                bFirstPage = False
            Else
                bFirstPage = True
            End If

            ' Has the search returned no results
            If bFirstPage = True Then
                ' On the final reply this count covers every page parsed since the last reset.
                If colThumbnails.Count = 0 Then
                    WriteLog("", Color.Orange, False)
                    MessageBox.Show("Search did not return any results.", "Filtering Response", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                Else
                    ' Begin downloading the thumbnails
                    DownloadThumbnails()
                End If
            End If

        End Sub

        Private Sub DownloadThumbnails()

            ' Loop through the thumbnail collection and fetch each thumbnail
            Dim X As Integer

            ' Keys were added as "1" to "n" in order, so position X and key X name the same entry
            ' here.
            For X = 1 To colThumbnails.Count

                Try

                    Dim client2 As WebClient = New WebClient()
                    AddHandler client2.DownloadDataCompleted, AddressOf client_DownloadDataCompleted
                    client2.Proxy = CreateProxy()

                    ' The key travels as UserState so the completion handler can find this entry's
                    ' description and link.
                    client2.DownloadDataAsync(New Uri(CStr(colThumbnails(X))), "" & X.ToString())

                Catch ex As Exception

                    MessageBox.Show(ex.Message)

                End Try

            Next X

        End Sub

        Private Sub client_DownloadDataCompleted(ByVal sender As Object, ByVal e As System.Net.DownloadDataCompletedEventArgs)

            Try

                Dim webClient2 As WebClient = CType(sender, WebClient)
                ' Each download has its own WebClient, which is unhooked and disposed once it has
                ' reported.
                RemoveHandler webClient2.DownloadDataCompleted, AddressOf client_DownloadDataCompleted

                webClient2.Dispose()

                ' Load the image
                Dim img As System.Drawing.Image

                Using byteStream As MemoryStream = New MemoryStream(e.Result)

                    byteStream.Position = 0
                    ' A copy, as an image read from a stream needs the stream for as long as it lives.
                    img = New Bitmap(System.Drawing.Image.FromStream(byteStream))

                End Using

                Me.UpdateThumbnail(CStr(e.UserState), img)

            Catch ex As Exception

                ' Reading e.Result on a failed download throws, so that entry is dropped and no
                ' list item is added for it.
                colThumbnails.Remove(CStr(e.UserState))

            End Try

        End Sub

        Private Delegate Sub SetThumbnailCallBack(ByVal strKey As String, ByVal img As System.Drawing.Image)

        Private Sub UpdateThumbnail(ByVal strKey As String, ByVal img As System.Drawing.Image)

            Try

                ' Add the image to our imagelist.
                imageListLarge.Images.Add(strKey, img)

                ' Add the item to the listview
                ' Thumbnails arrive in any order, so the item goes before those of higher keys.
                Dim lvwItem As ListViewItem = Me.Items.Insert(Me.Items.Cast(Of ListViewItem)().Count(Function(o) CInt(o.Name) < CInt(strKey)), "", imageListLarge.Images.Count - 1)
                lvwItem.Name = strKey
                lvwItem.SubItems.Add(colComments(strKey))

                ' Store the link with the item
                lvwItem.Tag = colLinks(strKey)

            Catch ex As Exception

                MessageBox.Show(ex.Message)
                Exit Sub

            End Try

        End Sub

        ' Declare some functions to parse the page
        Private Function GetURL(ByVal strText As String) As String
            Dim strReturn As String
            Dim strContent As String = "<div class=mvi><a href="""
            Dim strContentEnd As String = """><img "
            Dim strLoopToken As Integer = 0

            Try
                strReturn = GetSplitString(strText, strContent, strContentEnd, strLoopToken)

                If strReturn = String.Empty Then
                    WriteLog("", Color.Red, False)
                    Return String.Empty
                Else
                    Return "" & strReturn
                End If

            Catch ex As Exception
                Return String.Empty
            End Try

        End Function

        Private Function GetViews(ByVal strText As String) As String
            Dim strReturn As String
            Dim strContent As String = "<span class=rating"
            Dim strContentEnd As String = ">"
            Dim strLoopToken As Integer = 0

            Try

                ' Text between the rating span and the next ">" has its markup removed before use.
                strReturn = StripHTML(GetSplitString(strText, strContent, strContentEnd, strLoopToken))

                If strReturn = String.Empty Then
                    WriteLog("", Color.Red, False)
                    Return String.Empty
                Else
                    Return strReturn
                End If

            Catch ex As Exception
                Return String.Empty
            End Try

        End Function

        Private Function GetThumbnailUrl(ByVal strText As String) As String
            Dim strReturn As String
            Dim strContent As String = "<img src="""
            Dim strContentEnd As String = """>"
            Dim strLoopCounter As Integer = 0

            Try
                strReturn = GetSplitString(strText, strContent, strContentEnd, strLoopCounter)

                If strReturn = String.Empty Then
                    WriteLog("", Color.Red, False)
                    Return String.Empty
                Else
                    Return strReturn
                End If

            Catch ex As Exception
                Return String.Empty
            End Try

        End Function

    End Class
End Namespace
